' Draws a ring of 60 coloured sectors with point markers on a chart, and writes aspect, house and
' interaction records as comma-separated lines to open files. termy takes its sector layout from
' the term1–term4 strings and its angles from module state such as xx1, xx2, s1 and typ.
' tranBadajAspekty and tranBadajDomy compare the current keys i, k and j with those kept from the
' previous call in lp, lk and ld. tranAnaliza writes out a collected run of aspect entries held in
' znak, a, b and c.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Proced

	Sub termy(ByVal graph As Graphics)

		Dim pen1 As Pen = Pens.Red
		Dim rec As Rectangle
		Dim pedzel As Brush = Brushes.White
		Dim i, roz, roz1, roz2 As Short
		Dim rok As Integer
		Dim x, y, xx, yy As Single
		Dim x1, x2 As Single
		Dim y1, y2 As Single

		' x1 and x2 are the outer and inner radii; the inner disc drawn later covers all but the
		' outer band of the sectors.
		x1 = 235.05154#
		x2 = 228

		If typ = 1 Then
			stb = 90 - xx1(1)
			' rok counts 30-degree steps and is reduced modulo 12 below, and xd keeps the
			' remainder within the step. For example, xx1(1)=250 gives Int(250/30)=8, so rok=-2
			' and xd=10; the reduction then makes rok -2-12*(-1)=10.
			rok = 6 - CShort(Int(xx1(1) / 30))
			xd = xx1(1) - 30 * Int(xx1(1) / 30)
		Else
			If bezdom2 = "t" Then xx2(1) = 0
			esb = 90 - xx2(1)
			rok = 6 - CShort(Int(xx2(1) / 30))
			xd = xx2(1) - 30 * Int(xx2(1) / 30)
		End If
		rok = CShort(Int(rok - 12 * Int(rok / 12)))
		m0 = m0
		x = (m0 + 7 - x1) * skalaX
		' The skalaY terms cancel, so the top-left corner is the centre minus the radius times
		' skalaX on both axes. The box stays square and the ring stays round when the scales
		' differ. A True comparison converts to -1, which moves the ring down by 462 units.
		y = (n0 + 11 - x1 - 462 * ((odkryj = "2zegary") And (AktForm = 2))) * skalaY + x1 * (skalaY - skalaX)
		x1 = 2 * x1 * skalaX
		rec = New Rectangle(x, y, x1, x1)

		For roz = 1 To 60
			If terEgip Then
				' j and k are not declared here, so this loop overwrites the module-level j and k.
				' Each sector takes one digit for its colour and two digits for its sweep in
				' degrees.
				j = CShort(Mid((term2), roz, 1))
			Else
				j = CShort(Mid((term4), roz, 1))
			End If
			If kolor = 0 Then
				pedzel = Brushes.White
			ElseIf j = 1 Then
				pedzel = Brushes.DarkOrange
			ElseIf j = 2 Then
				pedzel = Brushes.LimeGreen
			ElseIf j = 3 Then
				pedzel = Brushes.Red
			ElseIf j = 4 Then
				pedzel = Brushes.MediumBlue
			ElseIf j = 5 Then
				pedzel = Brushes.DarkViolet
			End If
			If terEgip Then
				k = CShort(Mid((term1), 2 * roz - 1, 2))
			Else
				k = CShort(Mid((term3), 2 * roz - 1, 2))
			End If
			' Because roz1 already includes k, each sector ends exactly where the previous one
			' started.
			roz1 += k
			If kolor = 0 Then
				' In monochrome mode only a 0.2-degree black slice is drawn at each boundary,
				' giving divider lines instead of filled sectors.
				graph.FillPie(Brushes.Black, rec, xd - roz1 - 30 * rok, 0.2!)
			Else : graph.FillPie(pedzel, rec, xd - roz1 - 30 * rok, k)
			End If
		Next roz

		xx = (m0 + 7 - x2) * skalaX
		yy = (n0 + 11 - x2 - 462 * ((odkryj = "2zegary") And (AktForm = 2))) * skalaY + x2 * (skalaY - skalaX)
		x2 = 2 * x2 * skalaX
		rec = New Rectangle(xx, yy, x2, x2)
		If kolor = 0 Then
			graph.FillPie(Brushes.White, rec, 0, 360)
		Else
			graph.FillPie(kolorPedzla, rec, 0, 360)
		End If

		If odkryj <> "ciagly" And druknum1 > 0 And Not drukuj And Not (lw = "v" And blokujMysze = "klik") And Not ((horoskop = "sfera" And grafik) Or horoskop = "pomoc") Then
			' CShort(True) is -1, so the coordinates gain bmtx and bmty when the condition holds.
			' And binds tighter than Or in that condition.
			Print(druknum1, "term," + Str(x - bmtx * CShort(lw = "v" And jestAstro Or orient And Not drukuj)) + "," + Str(y - bmty * CShort(lw = "v" And jestAstro Or orient And Not drukuj)) + "," + Str(x1) + "," + Str(xx - bmtx * CShort(lw = "v" And jestAstro Or orient And Not drukuj)) + "," + Str(yy - bmty * CShort(lw = "v" And jestAstro Or orient And Not drukuj)) + "," + Str(x2) + "," + Str(xd) + "," + Str(rok) & vbCrLf)
		End If

		' Each True test moves a bound by its factor times -1. So profek or antiscia runs from 0
		' to 18, projekt ends at 12 and planetoidy ends at 6.
		For i = 1 + CShort(Left(horoskop, 6) = "profek" Or horoskop = "antiscia") To 20 + 8 * CShort(horoskop = "projekt") + 2 * CShort(Left(horoskop, 6) = "profek" Or horoskop = "antiscia") + 14 * CShort(Left(horoskop, 10) = "planetoidy")
			' Entries of 1000 or more are not drawn.
			If s1(i) < 1000 Then
				If Not ((Not wysCer And i = 6) Or (Not wysEri And i = 12) Or (bezdom1 = "t" And (i = 13 Or i = 14 Or i = 19 Or i = 20)) _
				Or (Not wysCzK And i = 16) Or (Not wysChi And i = 17) Or (Not wysVtx And i = 19) Or (Not wysPkt And i = 20) _
				Or ((i = 6 Or (i > 8 And i < 13) Or (i > 15 And i < 18)) And (Left(horoskop, 6) = "profek" Or horoskop = "antiscia"))) Then

					If typ = 1 Then
						mx = m0 - fnx(295 * st, stb + s1(i))
						ny = n0 + fny(295 * st, stb + s1(i))
					Else
						mx = m0 - fnx(295 * st, esb + s1(i))
						ny = n0 + fny(295 * st, esb + s1(i))
					End If
					If kolor = 0 Then
						okrag(mx, ny, 1, Color.Black, graph)
					Else
						okrag(mx, ny, 1, Color.White, graph)
					End If
					' When aspdom is off, points 13 and 14 also get a marker 180 degrees opposite.
					If (Not aspdom And (i = 13 Or i = 14)) Then
						If typ = 1 Then
							mx = m0 - fnx(295 * st, stb + s1(i) + 180)
							ny = n0 + fny(295 * st, stb + s1(i) + 180)
						Else
							mx = m0 - fnx(295 * st, esb + s1(i) + 180)
							ny = n0 + fny(295 * st, esb + s1(i) + 180)
						End If
						If kolor = 0 Then
							okrag(mx, ny, 1, Color.Black, graph)
						Else
							okrag(mx, ny, 1, Color.White, graph)
						End If
						okrag(mx, ny, 1, barwa, graph)
					End If
				End If
			End If
		Next i

		barwa = atrament

	End Sub


	''' <summary>
	''' Writes an ASPEKTY record for the run in entries 1..l. The first later entry whose znak is
	''' not "0" closes it with its own date, followed by a quoted list of the entries in between.
	''' Later entries then move down to index 1, and the routine restarts at label 100. For example,
	''' with l=6 and znak(4) not "0", it writes date 4 and list "2 3", moves entries 5 and 6 to 1
	''' and 2, sets l=2 and writes a new header. If no such entry exists, the dk/mk/yk date closes
	''' the record.
	''' </summary>
	Sub tranAnaliza()
		Dim i As Integer
		Dim ile As Integer

100:	ile = l - 1
		If ile > 0 Then
			Print(FileNum2, "ASPEKTY," & CStr(lp) & "," & CStr(lk) & "," & CStr(ld) & "," & CStr(a(1)) & "," & CStr(b(1)) & "," & CStr(c(1)) & ",")
			la += 1
		End If

		If ile = 1 Then
			' Str gives a non-negative year a leading space, which LTrim strips.
			Print(FileNum2, """" & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & LTrim(Str(yk)) & """")
			Print(FileNum2, "," & vbCrLf)
			Exit Sub
		ElseIf ile = 2 Then
			' A zero marker on entry 2 puts the dk/mk/yk date before entry 2's date; otherwise
			' entry 2's date is followed by an empty quoted field.
			If znak(2) = "0" Then
				Print(FileNum2, """" & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & LTrim(Str(yk)) & """")
				Print(FileNum2, ",")
				Print(FileNum2, """" & Mid(ng, 2 * a(2) + 1, 2) & "." & Mid(ng, 2 * b(2) + 1, 2) & "." & LTrim(Str(c(2))) & """")
				Print(FileNum2, vbCrLf)
				Exit Sub
			Else
				Print(FileNum2, """" & Mid(ng, 2 * a(2) + 1, 2) & "." & Mid(ng, 2 * b(2) + 1, 2) & "." & LTrim(Str(c(2))) & """")
				Print(FileNum2, ",""""" & vbCrLf)
				Exit Sub
			End If
		ElseIf ile > 2 Then
			Dim k As Integer
			For i = 2 To ile
				If znak(i) <> "0" Then
					Print(FileNum2, """" & Mid(ng, 2 * a(i) + 1, 2) & "." & Mid(ng, 2 * b(i) + 1, 2) & "." & LTrim(Str(c(i))) & """")
					Print(FileNum2, ",")
					Print(FileNum2, """"c)
					For k = 2 To i - 1
						Print(FileNum2, Mid(ng, 2 * a(k) + 1, 2) & "." & Mid(ng, 2 * b(k) + 1, 2) & "." & LTrim(Str(c(k))) & " ")
					Next k
					Print(FileNum2, """"c)
					If i < ile Then
						For k = i + 1 To ile
							znak(k - i) = znak(k)
							a(k - i) = a(k)
							b(k - i) = b(k)
							c(k - i) = c(k)
						Next k
						l = l - i
						If l <= 1 Then
							GoTo 100
						Else
							Print(FileNum2, vbCrLf)
							GoTo 100
						End If
					Else
						Print(FileNum2, vbCrLf)
						Exit Sub
					End If
				End If
			Next i
			Print(FileNum2, """" & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & LTrim(Str(yk)) & """")
			Print(FileNum2, ",")
			Print(FileNum2, """"c)
			For k = 2 To ile
				Print(FileNum2, Mid(ng, 2 * a(k) + 1, 2) & "." & Mid(ng, 2 * b(k) + 1, 2) & "." & LTrim(Str(c(k))) & " ")
			Next k
			Print(FileNum2, """"c)
			Print(FileNum2, vbCrLf)
		End If
	End Sub

	''' <summary>
	''' Collects consecutive entries with the same key i, k, j into znak, a, b and c. When the key
	''' changes, tranAnaliza writes the finished run and the current entry restarts it at index 1;
	''' lb=3 forces the write. No comparison is made while ld is 0. CByte needs j in 0..255.
	''' </summary>
	Sub tranBadajAspekty()
		l += 1
		If ld > 0 Then
			If lb = 3 Then
				tranAnaliza()
			Else
				If lp = i And lk = k And ld = j Then
					' znak grows only once l passes 15, and a, b and c only once l passes 210.
					If l > 15 Then ReDim Preserve znak(l)
					znak(l) = znaczek
					If l > 210 Then
						ReDim Preserve a(l), b(l), c(l)
					End If
					a(l) = des
					b(l) = mes
					c(l) = ys
				Else
					tranAnaliza()
					l = 1
				End If
			End If
		End If
		If l = 1 Then
			znak(l) = znaczek
			a(l) = des
			b(l) = mes
			c(l) = ys
		End If
		lp = i
		lk = k
		ld = CByte(j)
	End Sub


	''' <summary>
	''' Writes a DOMY record for the house kept from the previous call. If ret is "t", the last
	''' record was for an unchanged point and house, and this one reports the house before ld, with
	''' 1 wrapping to 12 (1-1+12). The end date is the current date when the point is unchanged, and
	''' dk/mk/yk otherwise. The current date, point and house are then kept for the next call.
	''' </summary>
	Sub tranBadajDomy()
		If ld <> 0 Or lb = 1 Then
			If ret = "t" Then
				Print(FileNum2, "DOMY," & CStr(lp) & "," & CStr(ld - 1 - 12 * CShort(ld = 1)) & ",0," & CStr(dp) & "," & CStr(mp) & "," & CStr(yp) & ",")
				ret = "n"
			ElseIf lp = i And ld = j Then
				Print(FileNum2, "DOMY," & CStr(lp) & "," & CStr(ld) & ",0," & CStr(dp) & "," & CStr(mp) & "," & CStr(yp) & ",")
				ret = "t"
			ElseIf lp <> i Or (ld < j And ld <> 12) Or (ld > j And ld = 12) Then
				Print(FileNum2, "DOMY," & CStr(lp) & "," & CStr(ld) & ",0," & CStr(dp) & "," & CStr(mp) & "," & CStr(yp) & ",")
			Else : Print(FileNum2, "DOMY," & CStr(lp) & "," & CStr(j) & ",0," & CStr(dp) & "," & CStr(mp) & "," & CStr(yp) & ",")
			End If
			ly = ly + 1
			If lp = i Then
				Print(FileNum2, """" & Mid(ng, 2 * des + 1, 2) & "." & Mid(ng, 2 * mes + 1, 2) & "." & LTrim(Str(ys)) & """,""""")
			Else
				Print(FileNum2, """" & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & LTrim(Str(yk)) & """,""""")
			End If
			Print(FileNum2, vbCrLf)
		End If
		dp = des
		mp = mes
		yp = ys
		lp = i
		ld = CByte(j)
	End Sub

	''' <summary>
	''' With cykl=4 the first field is h1, plus 15 when lx=1. The expression l-17*Int((l-1)/17)
	''' folds l into 1..17, so l=20 gives 3 and l=34 gives 17. When k=7 the k+1 field is left out.
	''' </summary>
	Sub tranInter(ByVal h1 As Short)
		'Zapis interaktów do pliku
		If cykl = 4 Then
			Print(FileNum, h1 - 15 * CShort(lx = 1))
		Else
			Print(FileNum, des)
		End If
		Print(FileNum, "," & CStr(mes) & "," & CStr(ys) & ",")
		If l < 18 Or k = 7 Then 'bez poprawek
			Print(FileNum, "0,")
		Else
			Print(FileNum, CStr(zasp(3, j, CShort(l - 17 * Int((l - 1) / 17)), k + 1)) & ",")
		End If
		Print(FileNum, CStr(j) & ",")
		If k < 7 Then
			Print(FileNum, CStr(k + 1) & ",")
		End If
		Print(FileNum, CStr(l - 17 * Int((l - 1) / 17)) & vbCrLf)
		If (l = 13 Or l = 14) And k = 0 Then
			Print(FileNum, "DOMY,")
			If cykl = 4 Then
				Print(FileNum, h1 - 15 * CShort(lx = 1))
			Else
				Print(FileNum, des)
			End If
			' The last field maps l=13 to 1 (13-12) and l=14 to 10 (14-4).
			Print(FileNum, "," & CStr(mes) & "," & CStr(ys) & ",0," & CStr(j) & "," & CStr(l + 12 * CShort(l = 13) + 4 * CShort(l = 14)) & vbCrLf)
		End If
	End Sub

End Module
