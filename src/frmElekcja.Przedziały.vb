' Builds and refines lists of time spans held as start/end pairs in elc and eld, with ele giving
' their count. SzukajIngresy gives each of twelve indices a series of spans from repeated
' Proced.konplan searches within (jdpam, jd3], then records where the spans of accepted index
' pairs overlap. porządkujPrzedziały sorts pairs by start, łączPrzedziały merges neighbouring
' overlaps, and sublimujPrzedziały intersects elc/eld with elcprim/eldprim. ObliczSkokAsc derives
' a nonzero step z2 and saves values in wA for its next call. przedział picks Polish word forms to
' match ele.
Option Strict Off
Option Explicit On
Partial Public Class frmElekcja
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Only neighbours are compared, so every overlap is merged only when pairs are sorted by
	''' start, as porządkujPrzedziały leaves them.
	''' </summary>
	Private Sub łączPrzedziały()

		For i As Short = 1 To ele - 1

			' The bound ele - 1 is fixed when the loop starts, so this stops the loop after
			' removals shrink the list.
			If i = ele Then Exit For

			' Pairs merge when the first end reaches the next start or lies within 0.0002 of it.
			' Example: (10,15) and (12,14) become (10,15) twice.
			If eld(i) >= elc(i + 1) Or Math.Abs(eld(i) - elc(i + 1)) < 2 / 10000 Then
				elc(i + 1) = elc(i)
				If eld(i) < eld(i + 1) Then
					eld(i) = eld(i + 1)
				Else
					eld(i + 1) = eld(i)
				End If
			End If

			' After a merge the two pairs are always equal. Later pairs shift down, and i steps
			' back so the merged pair meets its new neighbour.
			If elc(i) = elc(i + 1) And eld(i) = eld(i + 1) Then
				For j As Short = i + 1 To ele - 1
					elc(j) = elc(j + 1)
					eld(j) = eld(j + 1)
				Next j
				i = i - 1
				ele = ele - 1
			End If

		Next i

	End Sub

	''' <summary>
	''' Takes the smallest magnitude among several half-distance estimates, or 1 when jd does not
	''' exceed ela(jk). z1 is measured against the wA values saved by the previous call.
	''' </summary>
	Private Sub ObliczSkokAsc()

		If (jd > ela(jk)) Then
			' x(1) = 75 gives k = 3 and z0 = 15.
			k = Int(x(1) / 30) + 1
			z0 = x(1) - 30 * (k - 1)
			If k = 1 Then
				i = 5
				j = 4
			ElseIf k = 2 Then
				' With Option Strict Off a checked box converts to -1, so i is 4 or 12 and j is 11
				' or 5. The other option terms switch indices the same way.
				i = 4 - 8 * optPojedyncze.Checked
				j = 11 + 6 * optTradycyjne.Checked
			ElseIf k = 3 Then
				i = 3
				j = 7
			ElseIf k = 4 Then
				i = 2
				j = 8
			ElseIf k = 5 Then
				i = 1
				j = 9 + optTradycyjne.Checked
			ElseIf k = 6 Then
				i = 3 - 3 * optPojedyncze.Checked
				j = 10 + 3 * optTradycyjne.Checked
			ElseIf k = 7 Then
				i = 4
				j = 5
			ElseIf k = 8 Then
				i = 11 + 6 * optTradycyjne.Checked
				j = 4 - 8 * optPojedyncze.Checked
			ElseIf k = 9 Then
				i = 7
				j = 3
			ElseIf k = 10 Then
				i = 8
				j = 2
			ElseIf k = 11 Then
				i = 9 + optTradycyjne.Checked
				j = 1
			ElseIf k = 12 Then
				i = 10 + 3 * optTradycyjne.Checked
				j = 3 - 3 * optPojedyncze.Checked
			End If
			' z2 still holds the previous call's value here. Adding 360 applies only when z1 is
			' negative, since True converts to -1.
			z1 = (x(1) - wA(0)) / z2
			z1 = z1 - 360 * (z1 < 0)
			z2 = (30 - z0) / z1 / 2

			x0 = s(i) - 30 * Int(s(i) / 30)
			x1 = (s(i) - wA(i)) / z2
			' Differences over 180 wrap toward zero, so crossing 0/360 counts as a short move.
			If Math.Abs(x1) > 180 Then x1 = x1 - 360 * Math.Sign(x1)
			' A positive x1 measures to the segment top and a negative one to its bottom, so x2
			' takes x1's sign.
			If x1 > 0 Then x2 = (30 - x0) / x1 / 2 Else x2 = x0 / x1 / 2

			y0 = s(j) - 30 * Int(s(j) / 30)
			y1 = (s(j) - wA(j)) / z2
			If Math.Abs(y1) > 180 Then y1 = y1 - 360 * Math.Sign(y1)
			If y1 > 0 Then y2 = (30 - y0) / y1 / 2 Else y2 = y0 / y1 / 2

			' Only magnitudes are compared, so z2 may end up negative.
			If Math.Abs(x2) < Math.Abs(z2) Then z2 = x2
			If Math.Abs(y2) < Math.Abs(z2) Then z2 = y2

			x2 = s(i) - x(ha(i)) : x2 = x2 - 360 * (x2 < 0)
			x2 = x2 / z1 / 2

			y2 = s(j) - x(ha(j)) : y2 = y2 - 360 * (y2 < 0)
			y2 = y2 / z1 / 2

			If Math.Abs(x2) < Math.Abs(z2) Then z2 = x2
			If Math.Abs(y2) < Math.Abs(z2) Then z2 = y2
		Else
			z2 = 1
		End If

		' CInt rounds half to even, so -0.5 to 0.5 give 0, which (z2 = 0) turns into 1.
		z2 = CInt(z2) : z2 = z2 - (z2 = 0)

		'kopiowanie wyjściowego położenia planet
		For i As Short = 1 To 12
			wA(i) = s(i)
		Next i
		wA(0) = x(1)

	End Sub

	''' <summary>
	''' Selection sort: each pass copies the smallest remaining start into elep/elek and marks it
	''' jd3 + 1 so it is skipped later. This needs every start below jd3 + 1. Starts 5, 3, 4 come
	''' out 3, 4, 5.
	''' </summary>
	Private Sub porządkujPrzedziały()
		Dim ilep As Double
		Dim ilek As Double

		For i As Short = 1 To ele
			ilep = elc(i)
			ilek = eld(i)
			l0 = i
			For j As Short = 1 To ele
				If elc(j) < ilep Then
					ilep = elc(j)
					ilek = eld(j)
					l0 = j
				End If
			Next j
			elep(i) = ilep
			elek(i) = ilek
			elc(l0) = jd3 + 1
		Next i

		For i As Short = 1 To ele
			elc(i) = elep(i)
			eld(i) = elek(i)
		Next i

	End Sub

	Private Sub przedział()

		If ele = 0 Then
			wyraz0 = " wynikowego"
			wyraz = " dogodnego do "
			wyraz1 = " przedziału"
			wyraz2 = " którym"
		ElseIf ele = 1 Then
			wyraz0 = " wynikowy"
			wyraz = " dogodny do "
			wyraz1 = " przedział"
			wyraz2 = " którym"
		ElseIf ele > 1 And ele < 5 Or ele > 20 And _
	   (CByte(Strings.Right(ele.ToString, 1)) = 2 Or CByte(Strings.Right(ele.ToString, 1)) = 3 Or CByte(Strings.Right(ele.ToString, 1)) = 4) Then
			wyraz0 = " wynikowe"
			wyraz = " dogodne do "
			wyraz1 = " przedziały"
			wyraz2 = " których"
		Else
			wyraz0 = " wynikowych"
			wyraz = " dogodnych do "
			wyraz1 = " przedziałów"
			wyraz2 = " których"
		End If

	End Sub

	Private Sub SkonczErekcje()

		jd = jd3
		y = yk : m = mk : d = dk : g = gk : f = fk : sc = sck

	End Sub

	''' <summary>
	''' Overlaps go to elep/elek. Those longer than 0.00001 are kept in elcprim/eldprim, and ele
	''' becomes their count. (2,6) with (4,9) gives (4,6).
	''' </summary>
	Private Sub sublimujPrzedziały()

		k = 0

		For j As Short = 1 To jk
			For i As Short = 1 To ele
				' This finds every overlap only if elcprim ascends.
				If elcprim(i) > eld(j) Then Exit For
				' Touching pairs pass too and yield zero-length overlaps, which are dropped below.
				If eldprim(i) >= elc(j) Then
					k = k + 1
					If elcprim(i) <= elc(j) Then
						If eld(j) <= eldprim(i) Then
							elep(k) = elc(j)
							elek(k) = eld(j)
						Else
							elep(k) = elc(j)
							elek(k) = eldprim(i)
						End If
					Else
						If eld(j) <= eldprim(i) Then
							elep(k) = elcprim(i)
							elek(k) = eld(j)
						Else
							elep(k) = elcprim(i)
							elek(k) = eldprim(i)
						End If
					End If
				End If
			Next i
		Next j

		For i As Short = 1 To k
			If i > k Then Exit For
			If Math.Abs(elep(i) - elek(i)) > 0.00001 Then
				elcprim(i) = elep(i)
				eldprim(i) = elek(i)
			Else
				' Later overlaps shift down, and i steps back so the moved one is checked.
				For j As Short = i To k - 1
					elep(j) = elep(j + 1)
					elek(j) = elek(j + 1)
				Next j
				i = i - 1
				k = k - 1
			End If
		Next i

		ele = k

	End Sub

	'podprogram, za pomocą którego program definiuje zależności
	'pomiędzy planetami, określając wzajemne układy aspektowe
	Private Sub SzukajAspekty()
		ZacznijErekcje()

		' lw, bw, kw and elekt are set before tranElekt is called, while aw and ebad are set after
		' it.
		lw = "f" : bw = "anelek" : kw = 1 : elekt = 4 : tranElekt()

		aw = "4" : ebad = 1

	End Sub

	Private Sub SzukajIngresy()
		' These locals hide the jk and j used by the other methods.
		Dim jp, jk, jw As Double
		Dim j As Integer
		Dim n As Byte
		Dim jt(), jw1(), iw(), ing(,) As Integer
		Dim ilep(,), ilek(,) As Double

		ReDim jw1(12)
		ReDim jt(12)
		ReDim iw(12)
		ReDim ing(12, 15)
		ReDim ilep(12, 15)
		ReDim ilek(12, 15)

		lw = "f" : bw = "anelek" : aw = "5" : lp = 0

		For i As Short = 1 To 12
			If i = 6 And Not wysCer Or i = 12 And Not wysEri Then
				jest = 0
			ElseIf elekrok = 2 And (syt = 1 And i <> 3 And i < 6 Or syt = 6 And (i = 1 Or i = 7 Or i = 8) Or syt = 7) Then
				jest = 1 'elongacje
			ElseIf elekrok = 5 Or elekrok = 11 Then
				jest = 1 'precesje
			ElseIf elekrok = 10 And (syt = 7 Or syt < 7 And Not (i > 8 And optTradycyjne.Checked Or (i = 6 Or i = 12) And Not optPojedyncze.Checked)) Then
				jest = 1 'stac/retro/kwad.
			Else
				jest = 0
			End If

			If jest = 1 Then
				ZacznijErekcje() : Proced.pozycje("pozy") 'pozycje planet startowych

				If s(i) < 1000 Then
					ing(i, 0) = Int(s(i) / 30) + 1
					' jt becomes 1 for indices 1 and 2 and 2 for the rest.
					If s(i) - 30 * (ing(i, 0) - 1) < 29 Then ilep(i, 1) = jdpam : jt(i) = 2 + (i < 3)
				End If

				ebad = 1
				' i = 2 gives 4 + 11 = 15 slots, the full array width.
				For j = 1 To 4 - 11 * (i = 2)
					For n = 1 To 2
						nr = n
						If j = 1 Then
							If jt(i) = 0 Then
								If nr = 1 Then
									' Next segment with wrap: 12 + 1 - 12 = 1.
									ing(i, 1) = ing(i, 0) + 1 + 12 * (ing(i, 0) = 12)
								Else
									ing(i, 1) = ing(i, 0)
								End If
							ElseIf jt(i) = 1 Then
								nr = 2 : ing(i, 1) = ing(i, 0)
							ElseIf jt(i) = 2 Then
								ing(i, 1) = ing(i, 0)
							End If
						Else
							If i < 3 Then
								ing(i, j) = ing(i, j - 1) + 1 + 12 * (ing(i, j - 1) = 12)
							ElseIf iw(i) = 0 And jt(i) = 1 Then
								ing(i, j) = ing(i, j - 1)
							ElseIf iw(i) = 0 And jt(i) = -1 Then
								If nr = 1 Then
									ing(i, j) = ing(i, j - 1)
								Else
									ing(i, j) = ing(i, j - 1) - 1 - 12 * (ing(i, j - 1) = 1)
								End If
							ElseIf iw(i) = 29 Then
								If nr = 1 Then
									ing(i, j) = ing(i, j - 1) + 1 + 12 * (ing(i, j - 1) = 12)
								Else
									ing(i, j) = ing(i, j - 1)
								End If
							End If
						End If

						kszu = i : lszu = ing(i, j)
						' nr 1 saves jd in jw and nr 2 restores it, so both searches start from
						' the same point.
						If j = 1 Then
							jd = jdpam
						ElseIf nr = 1 Then
							jw = jd
						ElseIf nr = 2 Then
							jd = jw
						End If
						Proced.konplan("konplahor")
						If nr = 1 Then jp = jd Else jk = jd
						' Indices 1 and 2 take nr 1 as start and nr 2 as end, stopping once jd
						' leaves (jdpam, jd3]. An end past that range is set to jd3.
						If nr = 2 Or i < 3 Then
							If i < 3 Then
								If nr = 1 Then
									If jd <= jd3 And jd > jdpam Then ilep(i, j) = jd Else Exit For
								ElseIf nr = 2 Then
									If jd <= jd3 And jd > jdpam Then ilek(i, j) = jd Else ilek(i, j) = jd3 : Exit For
								End If
							Else
								' The earlier of jp and jk inside (jdpam, jd3] wins. iw and jt
								' then track whether the slot records a start or an end.
								If iw(i) = 0 And jt(i) = 1 Or jt(i) = 2 Then
									If jp < jk And jp > jdpam And jp <= jd3 Then
										iw(i) = 0 : jt(i) = -1 : ilek(i, j) = jp : jd = jp
									ElseIf jk < jp And jk > jdpam And jk <= jd3 Then
										iw(i) = 29 : jt(i) = 1 : ilek(i, j) = jk : jd = jk
									Else
										ilek(i, j) = jd3 : jw1(i) = j : Exit For
									End If
								ElseIf iw(i) = 0 And jt(i) = -1 Then
									If jp < jk And jp > jdpam And jp <= jd3 Then
										iw(i) = 0 : jt(i) = 1 : ilep(i, j) = jp : jd = jp
									ElseIf jk < jp And jk > jdpam And jk <= jd3 Then
										iw(i) = 29 : jt(i) = -1 : ilep(i, j) = jk : jd = jk
									Else
										Exit For
									End If
								ElseIf iw(i) = 29 Or jt(i) = 0 Then
									If jp < jk And jp > jdpam And jp <= jd3 Then
										iw(i) = 0 : jt(i) = 1 : ilep(i, j) = jp : jd = jp
									ElseIf jk < jp And jk > jdpam And jk <= jd3 Then
										iw(i) = 29
										If jt(i) = 0 Then
											jt(i) = -1 : ilep(i, j) = jk
										Else
											jt(i) = 1 : ilek(i, j) = jk
										End If
										jd = jk
									Else
										Exit For
									End If
								End If
							End If
							ing(i, j) = lszu : jw1(i) = j
						End If
					Next n
					' A completed n loop leaves n at 3. Exit For leaves it at 1 or 2, ending the
					' slot loop too.
					If n < 3 Then Exit For
				Next j

			End If

		Next i

		'zapełnienie zerami, jeżeli element jest wcześniej 
		'usunięty z datami, co umożliwi przesunięcie 
		'datowanych elementów tablicy do przodu
		For i As Short = 3 To 12
			For j = 1 To jw1(i)
				' A lone start followed by a lone end are joined, emptying the second slot for
				' compaction.
				If ilep(i, j) > 0 And ilek(i, j) = 0 And ilep(i, j + 1) = 0 And ilek(i, j + 1) > 0 Then
					ilek(i, j) = ilek(i, j + 1)
					ilek(i, j + 1) = 0
				End If
			Next j
		Next i

		'przesunięcie elementów tablicy
		For i As Short = 3 To 12
			lk = 0
			For j = 1 To jw1(i)
				If j > jw1(i) - lk Then Exit For
				' Empty slots are removed by shifting later slots left; lk counts them to
				' shorten jw1(i).
				If ilep(i, j) = 0 And ilek(i, j) = 0 Then
					lk = lk + 1
					For k As Short = j To jw1(i) - 1
						ilep(i, k) = ilep(i, k + 1) : ilek(i, k) = ilek(i, k + 1)
						ilep(i, k + 1) = 0 : ilek(i, k + 1) = 0
					Next k
					j = j - 1
				End If
			Next j
			jw1(i) = jw1(i) - lk
		Next i

		ele = 0

		For i As Short = 1 To 12
			For ip As Short = 1 To 12
				'gdy dla tych dwóch zmiennych istnieje co najmniej jeden okres
				For ix As Short = 1 To jw1(i)
					For ik As Short = 1 To jw1(ip)
						If i <> ip And ing(i, ix) > 0 And ing(ip, ik) > 0 Then
							'k - różnica w znakach zodiaku
							k = Math.Abs(ing(i, ix) - ing(ip, ik))

							' Segment distance folds onto 0-6: segments 11 and 2 give 9, then 3.
							If k > 6 Then k = 12 - k

							' Neither operator short-circuits. elekrok 5, for example, accepts
							' only pairs including index 2 at distance 3, 5 or 6.
							If elekrok = 2 And (k = 0 Or k = 2 Or k = 4) And _
							  (syt = 1 And (i = 4 And ip = 5 Or ip = 4 And i = 5 Or ip = 2 And i = 4 Or i = 2 And ip = 4 Or i = 1 And ip = 2 Or ip = 1 And i = 2) Or _
							   syt = 6 And k > 0 And (i = 1 And (ip = 7 Or ip = 8) Or ip = 1 And (i = 7 Or i = 8)) Or _
							   syt = 7 And (i = 1 And Not (k = 0 And ip = 10) Or ip = 1 And Not (k = 0 And i = 10))) Then
								jest = 1
							ElseIf elekrok = 5 And (ip = 2 Or i = 2) And (k = 3 Or k = 5 Or k = 6) Then
								jest = 1
							ElseIf elekrok = 10 And (k = 0 Or k = 2 Or k = 4) And _
							  Not ((ip > 8 Or i > 8) And optTradycyjne.Checked Or (ip = 6 Or i = 6 Or ip = 12 Or i = 12) And Not optPojedyncze.Checked) And _
							  (syt = 1 And k > 0 And (i = 1 And (ip = 8 And optTradycyjne.Checked Or ip = 9) Or ip = 1 And (i = 8 And optTradycyjne.Checked Or i = 9) Or _
							   i = 2 And ip = 8 Or ip = 2 And i = 8 Or i = 3 And (ip = 7 Or ip = 10) Or ip = 3 And (i = 7 Or i = 10) Or _
							   i = 4 And (ip = 5 Or ip = 11) Or ip = 4 And (i = 5 Or i = 11) Or i = 6 And ip = 10 Or ip = 6 And i = 10 Or _
							   i = 11 And ip = 12 Or ip = 11 And i = 12) Or _
							   syt > 2 And Not (k = 0 And (ip = 10 Or i = 10 Or i = 2 And ip = 9 Or ip = 2 And i = 9 Or ip = 8 And (i < 6 And Not i = 3) Or i = 8 And (ip < 6 And Not ip = 3) Or _
							   ip = 11 And (i = 5 Or i = 8 Or i = 9) Or i = 11 And (ip = 5 Or ip = 8 Or ip = 9)))) Then
								jest = 1
							ElseIf elekrok = 11 And (syt = 1 And (i = 8 Or ip = 8 Or (k = 0 Or k = 3 Or k = 6) And (ip = 9 And i < 3 Or i = 9 And ip < 3)) Or _
							   syt = 3 And (k = 0 Or k = 2 Or k = 4) And Not ((ip > 8 Or i > 8) And optTradycyjne.Checked Or (ip = 6 Or i = 6 Or ip = 12 Or i = 12) And Not optPojedyncze.Checked)) Or _
							   syt = 7 And ((k = 0 Or k = 2 Or k = 4) And (ip = 7 Or i = 7 Or ip = pwo Or i = pwo) And _
							   Not ((ip > 8 Or i > 8) And optTradycyjne.Checked Or (ip = 6 Or i = 6 Or ip = 12 Or i = 12) And Not optPojedyncze.Checked)) Then
								jest = 1
							Else
								jest = 0
							End If

							If jest = 1 And ilep(i, ix) > 0 And ilep(ip, ik) > 0 Then
								' The comparisons are strict. A partial overlap is found from both
								' orders, so (1,5) with (3,8) records (3,5) twice, while
								' containment is recorded once.
								If ilep(ip, ik) > ilep(i, ix) And ilep(ip, ik) < ilek(i, ix) And ilek(ip, ik) > ilep(i, ix) And ilek(ip, ik) < ilek(i, ix) Then
									ele = ele + 1
									jest = 2
									elc(ele) = ilep(ip, ik)
									eld(ele) = ilek(ip, ik)
									' Here elcprim/eldprim hold the two indices, larger first.
									If i < ip Then
										elcprim(ele) = ip
										eldprim(ele) = i
									Else
										elcprim(ele) = i
										eldprim(ele) = ip
									End If
								ElseIf ilep(ip, ik) > ilep(i, ix) And ilep(ip, ik) < ilek(i, ix) Then
									ele = ele + 1
									jest = 2
									elc(ele) = ilep(ip, ik)
									eld(ele) = ilek(i, ix)
									If i < ip Then
										elcprim(ele) = ip
										eldprim(ele) = i
									Else
										elcprim(ele) = i
										eldprim(ele) = ip
									End If
								ElseIf ilek(ip, ik) > ilep(i, ix) And ilek(ip, ik) < ilek(i, ix) Then
									ele = ele + 1
									jest = 2
									elc(ele) = ilep(i, ix)
									eld(ele) = ilek(ip, ik)
									If i < ip Then
										elcprim(ele) = ip
										eldprim(ele) = i
									Else
										elcprim(ele) = i
										eldprim(ele) = ip
									End If
								End If
								If optAplikacyjne.Checked And jest = 2 Then badajAplikacyjnosc(i, ip, k)
							End If
						End If
					Next ik
				Next ix
			Next ip
		Next i

		If optAplikacyjne.Checked Then
			' lp was zeroed when this method began, and the entries it now counts are appended
			' after the overlaps.
			For j = 1 To lp
				ele = ele + 1
				elc(ele) = elep(j)
				eld(ele) = elek(j)
				elcprim(ele) = elceprim(j)
				eldprim(ele) = eldeprim(j)
			Next j
		End If

	End Sub
End Class
