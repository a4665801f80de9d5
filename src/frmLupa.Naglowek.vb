' Draws the header block of the magnified chart view onto the given Graphics: first a title line
' naming the chart type, then detail lines such as names, date with weekday, place and time zone.
' Both parts are chosen by long If/ElseIf chains over shared state (horoskop, lw, aw, odkryj,
' daneImie), so the first matching test wins and branch order decides the result. Text is placed
' with a row/column cursor: lupLocate moves it, lupPrint writes at it, and the wiersz/kolumna it
' leaves behind are read back for relative moves. Several branches also rewrite shared values (y,
' m, d, g, f, databiez, osoba2, ld, kluczSekTer) or run the chain czasgw, domy, pozycje, zapTyp,
' aspekty, so drawing the header can change later computed data.
Partial Public Class frmLupa
	Inherits Form
#Region "6 naglowek"
	'************************************ naglowek ********************************
	Private Sub naglowek(graph As Graphics)
		' The logo is drawn first, and the cursor is then set to the fixed top-left starting row
		' and column that every title below prints from.
		lupLogo(graph)
		lupLocate(0.2, 5)
		' The aspects menu is hidden only for the relocation-to-radix combination; it is
		' recomputed on each header draw, so it is shown again once any of the three values
		' changes.
		mnuAspekty.Visible = Not (odkryj = "doradixu" And lw = "r" And aw = "l")
		If horoskop = "radix" Then
			If Trim(daneImie) = "Relacja" Then
				lupPrint(Trim(UCase(daneImie)), graph)
				' Switches the active person to osobaA1 after the title is printed, so any later
				' use of the person data on this path sees that person.
				zmienOsobe(osobaA1)
			ElseIf Strings.Right(daneImie, 10) = "planetarny" Or daneImie = "Faza Księżyca" Or Strings.Left(daneImie, 9) = "Zaćmienie" _
					Or Strings.Left(daneImie, 9) = "Solariusz" Or Strings.Left(daneImie, 9) = "Lunariusz" Or Strings.Left(daneImie, 12) = "Planetariusz" _
					Or Strings.Left(daneImie, 18) = "Progresje prymarne" Or Strings.Left(daneImie, 7) = "Persona" Or daneImie = "Horoskop efemerydalny" _
					Or Strings.Left(daneImie, 5) = "Węzły" Or daneImie = "Poczęcie" Then
				lupPrint(Trim(UCase(daneImie)), graph)
				' Only the Solariusz variants get komentarz appended after two spaces; the other
				' names in this group print the upper-cased name alone.
				If Strings.Left(daneImie, 9) = "Solariusz" Then lupPrint(Space(2) & komentarz, graph)
			ElseIf Strings.Left(daneImie, 9) = "Progresje" Then
				' The last character of the trimmed name selects the progression key (T, N, S, A
				' or R); any other final character leaves kluczSekTer at whatever value it already
				' held.
				If Strings.Right(Trim(daneImie), 1) = "T" Then
					kluczSekTer = "Time"
				ElseIf Strings.Right(Trim(daneImie), 1) = "N" Then
					kluczSekTer = "Naibod"
				ElseIf Strings.Right(Trim(daneImie), 1) = "S" Then
					kluczSekTer = "Solar"
				ElseIf Strings.Right(Trim(daneImie), 1) = "A" Then
					kluczSekTer = "ArcRA"
				ElseIf Strings.Right(Trim(daneImie), 1) = "R" Then
					kluczSekTer = "RAMC361"
				End If
				' Only the first 20 or 19 characters are upper-cased, so any suffix in daneImie,
				' including the key letter, is replaced by the spelled-out key.
				If Strings.Left(daneImie, 20) = "Progresje sekundarne" Then
					lupPrint(UCase(Strings.Left(daneImie, 20)) & "  klucz " & kluczSekTer, graph)
				ElseIf Strings.Left(daneImie, 19) = "Progresje tercjarne" Then
					lupPrint(UCase(Strings.Left(daneImie, 19)) & "  klucz " & kluczSekTer, graph)
				End If
			ElseIf odkryj = "doradixu" And lw = "r" And aw = "l" Then
				lupPrint("HOROSKOP RELOKACYJNY DO RADIXU", graph)
				' Relative moves of +3.5 and then +2.5 rows place the relocation place, country
				' and coordinates on separate lines below the title.
				lupLocate(wiersz + 3.5, 2)
				lupPrint("relokacja " & mt, graph)
				' The country is printed only when it differs from the literal "Polska".
				If ptw <> "Polska" Then lupPrint(ptw, graph)
				lupLocate(wiersz + 2.5, 2)
				lupdługSzer(graph)
			ElseIf odkryj = "" And lw = "r" And aw = "l" Then
				lupPrint("HOROSKOP RELOKACYJNY", graph)
			Else
				lupPrint("HOROSKOP RADIX", graph)
			End If
		ElseIf horoskop = "arabskieTab" Then
			lupPrint("WYBRANE PUNKTY ARABSKIE", graph)
			' The difference sA(1) - xA(1) is reduced into 0 to 360 with the Int-based modulo, so
			' negative differences work; for example -30 gives -30 - 360 * Int(-30 / 360) = -30 +
			' 360 = 330, which fails the test below 180.
			If dn = 45 And (sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360) < 180) Then
				' The column is computed from m0, o0 and wp, so the night-birth note follows the
				' current layout scale rather than a fixed column.
				lupLocate(0.2, (m0 + o0) / 7 / wp - 12)
				lupPrint("uwzględniono urodzenie nocne", graph)
			End If
		ElseIf horoskop = "gwiazdy133" Then
			lupPrint("WYBRANE GWIAZDY STAŁE", graph)
		ElseIf horoskop = "solariusz" Then
			If horoskopbiezacy Then
				' When horoskopbiezacy is set, the comment is shown and the saved person
				' osobaA1pam is restored; otherwise the title carries ysol - yyA and planetaProf.
				lupPrint("SOLARIUSZ" & Str(y) & Space(2) & komentarz, graph)
				zmienOsobe(osobaA1pam)
			Else lupPrint("SOLARIUSZ" & Str(y) & Space(2) & "Władca Roku" & Str(ysol - yyA) & " – " & planetaProf, graph)
			End If
		ElseIf horoskop = "lunariusz" Then
			' miesiac is read as fixed 11-character slots, with slot m starting at 11 * m - 10;
			' for example m = 3 starts at 23. Trim removes the padding.
			lupPrint("LUNARIUSZ " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y), graph)
			If horoskopbiezacy Then zmienOsobe(osobaA1pam)
		ElseIf horoskop = "planetariusz" Then
			' planetyy is read as 7-character slots indexed by CByte(bw), so bw must hold a
			' numeric string here or the conversion throws.
			lupPrint("PLANETARIUSZ  - " & Trim(Mid(planetyy, 7 * CByte(bw) - 6, 7)) & Str(y), graph)
			If horoskopbiezacy Then zmienOsobe(osobaA1pam)
		ElseIf horoskop = "persona" Then
			lupPrint("PERSONA " & UCase(Trim(Mid(planetyy, 7 * CByte(bewu) - 6, 7))), graph)
			If horoskopbiezacy Then zmienOsobe(osobaA1pam)
		ElseIf horoskop = "zegar" Then
			lupPrint("ZEGAR ASTROLOGICZNY", graph)
			If rektzeg Then
				lupLocate(wiersz + 2.5, 10)
				lupPrint("Relokacja", graph)
				' Moves back 2.5 rows after the relocation label, so the shared +3.7 step further
				' down lands at the same place as when no label was printed.
				lupLocate(wiersz - 2.5, 1)
			End If
		ElseIf horoskop = "horefemer" Then
			lupPrint("HOROSKOP EFEMERYDALNY", graph)
		ElseIf horoskop = "kontaktKrot" Then
			lupPrint("HOROSKOP KONTAKTOWY PO KRÓTSZYM ŁUKU", graph)
		ElseIf horoskop = "kontaktStar" Then
			lupPrint("HOROSKOP KONTAKTOWY OD OSOBY STARSZEJ", graph)
		ElseIf horoskop = "kontaktMlod" Then
			lupPrint("HOROSKOP KONTAKTOWY OD OSOBY MŁODSZEJ", graph)
		ElseIf horoskop = "kontaktKrotTra" Then
			lupPrint("TRANZYTY DO KONTAKTU PO KRÓTSZYM ŁUKU", graph)
		ElseIf horoskop = "kontaktStarTra" Then
			lupPrint("TRANZYTY DO KONTAKTU OD OSOBY STARSZEJ", graph)
		ElseIf horoskop = "kontaktMlodTra" Then
			lupPrint("TRANZYTY DO KONTAKTU OD OSOBY MŁODSZEJ", graph)
		ElseIf horoskop = "kontaktTrzy" Then
			lupPrint("HOROSKOP KONTAKTOWY TRZECH OSÓB", graph)
		ElseIf horoskop = "wektor" Then
			lupPrint("WEKTOR CHWILI", graph)
		ElseIf horoskop = "kontaktzegar" Then
			lupPrint("ZEGAR KONTAKTOWY", graph)
		ElseIf horoskop = "tranzegar" Then
			lupPrint("ZEGAR TRANZYTOWY", graph)
		ElseIf horoskop = "mundoskop" Then
			lupPrint("MUNDOSKOP", graph)
		ElseIf horoskop = "horarna" Then
			lupPrint("HOROSKOP HORARNY", graph)
			lupLocate(wiersz + 2.5, 7)
			lupPrint(frmHorarna.txtPytanie.Text, graph)
		ElseIf horoskop = "relacja" Then
			lupPrint("HOROSKOP RELACYJNY", graph)
		ElseIf horoskop = "poczęcie" Then
			lupPrint("HOROSKOP POCZĘCIOWY", graph)
		ElseIf lw = "w" Or (lw = "r" And daneImie = "Węzły księżycowe") Then
			lupPrint("HOROSKOP WĘZŁÓW KSIĘŻYCOWYCH", graph)
		ElseIf horoskop = "projekt" Then
			lupPrint("HOROSKOP PROJEKTOWANY", graph)
		ElseIf horoskop = "antiscia" Then
			lupPrint("ANTISCIA", graph)
		ElseIf horoskop = "profekcja" Then
			lupPrint("HOROSKOP PROFEKCYJNY", graph)
		ElseIf horoskop = "profeksol" Then
			lupPrint("SOLARIUSZ PROFEKCYJNY", graph)
		ElseIf horoskop = "syzygia" Then
			lupPrint("HOROSKOP SYZYGII", graph)
			lupLocate(wiersz + 3, 5)
			lupPrint("władcy troistości:", graph)
			' The planet glyphs need the Astrolog1 font, and Arial is restored afterwards so that
			' later text is not drawn in the symbol font.
			hName("Astrolog1")
			' Each of the first three digits of wyrazLong is a 1-based index into pla; for example
			' "357" prints the 3rd, 5th and 7th characters. A non-digit there makes CInt throw.
			lupPrint(Mid(pla, CInt(Mid(wyrazLong, 1, 1)), 1) & Mid(pla, CInt(Mid(wyrazLong, 2, 1)), 1) & Mid(pla, CInt(Mid(wyrazLong, 3, 1)), 1), graph)
			' Moves the cursor back up 2.5 rows to undo the extra line used by the triplicity
			' rulers, keeping the shared detail position consistent.
			lupLocate(wiersz - 2.5, 1)
			hName("Arial")
		ElseIf lw = "o" Then
			If aw = "1" Then
				lupPrint("PROGRESJE PRYMARNE wg GOUCHONA", graph)
			ElseIf aw = "2" Then
				lupPrint("PROGRESJE SEKUNDARNE  klucz " & kluczSekTer, graph)
			ElseIf aw = "3" Then
				lupPrint("PROGRESJE TERCJARNE  klucz " & kluczSekTer, graph)
			End If
			lupLocate(wiersz + 2.5, 5)
			' datybiezpro fills databiez before it is printed; calling lupPrint first would print
			' the previous value.
			datybiezpro()
			lupPrint(databiez, graph)
			lupStrefaPro(graph)
		ElseIf lw = "j" Then
			If aw = "1" Then
				lupPrint("DYREKCJE PRYMARNE  wektor " & iws.ToString & "°", graph)
			ElseIf aw = "2" Then
				lupPrint("DYREKCJE ŁUKU SOLARNEGO", graph)
			End If
			lupLocate(wiersz + 2.5, 5)
			datybiezpro()
			lupPrint(databiez, graph)
			lupStrefaPro(graph)
		ElseIf horoskop = "partnerProg" Then
			lupPrint("HOROSKOP PORÓWNAWCZY PROGRESJI SEKUNDARNYCH  klucz " & kluczSekTer, graph)
			lupLocate(wiersz + 2.5, 5)
			datybiezpro()
			lupPrint(databiez, graph)
			lupStrefaPro(graph)
		ElseIf horoskop = "aspekty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Then
			lupPrint("SZUKANY ASPEKT ", graph)
			Dim zw As String
			' ld values above 7 index the 17-character table below and values 1 to 7 the
			' 10-character one; for example ld = 8 gives start 1 (PÓŁKWINTYL) and ld = 4 gives
			' start 31 (KWADRATURA).
			If ld > 7 Then
				zw = "PÓŁKWINTYL       " &
					"KWINTYL          " &
					"TREDECYL         " &
					"BIKWINTYL        " &
					"SEPTYL           " &
					"PÓŁKWADRATURA    " &
					"NONAGON          " &
					"PÓŁTORAKWADRATURA"
				lupPrint(Trim(Mid(zw, 17 * (ld - 7) - 16, 17)), graph)
			Else
				zw = "KONIUNKCJA" &
					"PÓŁSEKSTYL" &
					"SEKSTYL   " &
					"KWADRATURA" &
					"TRYGON    " &
					"KWINKUNKS " &
					"OPOZYCJA  "
				lupPrint(Trim(Mid(zw, 10 * ld - 9, 10)), graph)
			End If
			hName("Astrolog1")
			' The row is saved in ow so that the glyph, raised by 0.2 for the symbol font, and the
			' following text return to the same baseline.
			ow = wiersz
			lupLocate(ow + 0.2, kolumna)
			lupPrint(Mid(pla, kszu, 1), graph)
			lupLocate(ow, kolumna)
			hName("Arial")
			If horoskop = "szukAspDom" Then
				lupPrint("do domu " & lszu.ToString, graph)
			Else
				If ld = 1 Then
					' With ld = 1 the connecting word depends on typ ("z" when typ is 1, "i"
					' otherwise); for all other ld values it is "do".
					If typ = 1 Then lupPrint("z", graph) Else lupPrint("i", graph)
				Else
					lupPrint("do", graph)
				End If
				lupLocate(ow + 0.2, kolumna)
				hName("Astrolog1")
				lupPrint(Mid(pla, lszu, 1), graph)
				hName("Arial")
			End If
		ElseIf horoskop = "ingresy" Then
			lupPrint("SZUKANY INGRES ", graph)
			hName("Astrolog1")
			barwa2(kszu)
			' The glyph is lowered by 0.2 * skalaF and the cursor raised by the same amount
			' afterwards, so the offset follows the scale and the baseline is left unchanged.
			lupLocate(wiersz + 0.2 * skalaF, kolumna)
			lupPrint(Mid(pla, kszu, 1), graph)
			hName("Arial")
			kredka(16)
			lupLocate(wiersz - 0.2 * skalaF, kolumna)
			lupPrint("w ", graph)
			hName("Astrolog1")
			kredka(1)
			lupLocate(wiersz + 0.2 * skalaF, kolumna + 0.5)
			lupPrint(Mid(zzod, lszu, 1), graph)
			lupLocate(wiersz - 0.2 * skalaF, kolumna)
			ow = wiersz
			If kszu = 1 And lszu = 1 Then
				hName("Arial")
				barwa = atrament
				' ld is reused here and overwritten with y Mod 7, with 0 mapped to 7; for example
				' y = 2023 gives 0, then 7, which selects the 9-character slot of planetaChald
				' starting at 55.
				ld = y Mod 7
				If ld = 0 Then ld = 7
				lupLocate(wiersz + 2.5, 5)
				hprint("rok planetarny " & Mid(planetaChald, 9 * ld - 8, 9), graph)
				' Returns to the saved row plus one line, so the planetary-year line does not push
				' later header text down twice.
				lupLocate(ow + 2.5, 1)
			End If
		ElseIf horoskop = "zacma" Then
			If aw = "6" Then
				lupPrint("ZAĆMIENIE KSIĘŻYCA ", graph)
				' The same zac(4, lfazy) code is labelled differently by eclipse kind: 1 to 3 for
				' lunar and 0 to 2 for solar; any other code prints no subtype.
				If CInt(zac(4, lfazy)) = 1 Then
					lupPrint("PÓŁCIENIOWE", graph)
				ElseIf CInt(zac(4, lfazy)) = 2 Then
					lupPrint("CZĘŚCIOWE", graph)
				ElseIf CInt(zac(4, lfazy)) = 3 Then
					lupPrint("CAŁKOWITE", graph)
				End If
			ElseIf aw = "7" Then
				lupPrint("ZAĆMIENIE SŁOŃCA ", graph)
				If CInt(zac(4, lfazy)) = 0 Then
					lupPrint("CZĘŚCIOWE", graph)
				ElseIf CInt(zac(4, lfazy)) = 1 Then
					lupPrint("OBRĄCZKOWE", graph)
				ElseIf CInt(zac(4, lfazy)) = 2 Then
					lupPrint("CAŁKOWITE", graph)
				End If
			End If
		ElseIf horoskop = "fazy" Then
			lupPrint("FAZY  KSIĘŻYCA", graph)
			lupLocate(wiersz + 2.5, 7)
			If CInt(zac(4, lfazy)) = 0 Then
				lupPrint("NÓW", graph)
			ElseIf CInt(zac(4, lfazy)) = 1 Then
				lupPrint("I KWADRA", graph)
			ElseIf CInt(zac(4, lfazy)) = 2 Then
				lupPrint("PEŁNIA", graph)
			ElseIf CInt(zac(4, lfazy)) = 3 Then
				lupPrint("III KWADRA", graph)
			End If
		ElseIf horoskop = "astrokar" Then
			lupPrint("ASTROKARTOGRAFIA", graph)
			lupLocate(wiersz + 2.5, 5)
			If bw = "astrokar" Then
				' osoba1 and osoba3 are added only when y, m, d, g and f all equal the stored A
				' values; a different moment prints only osoba2 and the zone.
				If y = yyA And m = mmA And d = ddA And g = ggA And f = ffA Then
					lupPrint(osoba1, graph)
					lupLocate(wiersz + 2.5, 1)
				End If
				lupPrint(osoba2 & " ", graph)
				lupStrefka(graph)
				If y = yyA And m = mmA And d = ddA And g = ggA And f = ffA Then
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osoba3, graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupPrint("relokacja astrokartograficzna", graph)
			Else
				If bw = "horoskop" And dokl > 0 Then
					lupPrint(osoba1, graph)
					lupLocate(wiersz + 4.5, 1)
					lupPrint(osoba2, graph)
					lupStrefka(graph)
				End If
				' In Visual Basic a string compared with Nothing is also equal when it is empty,
				' so this runs for both an unset and an empty astrowyraz; the same holds for mtas
				' below.
				If astrowyraz = Nothing Then
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osoba3, graph)
				End If
			End If
			lupLocate(wiersz + 2.5, 1)
			lupdługSzer(graph)
			If mtas <> Nothing Then
				lupLocate(wiersz + 2.5, 1)
				lupPrint("najbliższa miejscowość:", graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(Trim(mtas) & "  ", graph)
			ElseIf bw = "astrokar" And (y <> yyA Or m <> mmA Or d <> ddA Or g <> ggA Or f <> ffA) Then
				lupLocate(wiersz + 2.5, 1)
			End If
			' Steps back 3.7 rows so that the common +3.7 step after the title chain leaves the
			' astrocartography block where it ended.
			lupLocate(wiersz - 3.7, 1)
		ElseIf horoskop = "elekcja" Then
			lupPrint("HOROSKOP ELEKCYJNY", graph)
		ElseIf horoskop = "tranzyty" Then
			If odkryj = "figuryTranzyt" Then
				lupPrint("SZUKANE FIGURY " & osoba1, graph)
			Else
				lupPrint("TRANZYTY", graph)
			End If
		ElseIf horoskop = "planetoidy" Then
			lupPrint("PLANETOIDY RADIX", graph)
		ElseIf horoskop = "planetoidyTran" Then
			lupPrint("TRANZYTY PLANETOID", graph)
		ElseIf horoskop = "antiscia" Then
			lupPrint("ANTISCIA", graph)
		ElseIf horoskop = "tmundoskop" Then
			lupPrint("MUNDOSKOP TRANZYTOWY", graph)
		ElseIf lw = "p" Then
			lupPrint("HOROSKOP PORÓWNAWCZY", graph)
		ElseIf lw = "3" Then
			If horoskop = "tranzytypor" Then
				lupPrint("TRANZYTY DO PORÓWNANIA", graph)
			Else
				lupPrint("HOROSKOP POTRÓJNY", graph)
			End If
		End If
		' The shift accumulates on the Graphics object and is not undone in this method, so all
		' detail lines and anything drawn later on graph are offset 7 units to the right.
		graph.TranslateTransform(7, 0)
		lupLocate(wiersz + 3.7, 1)
		If horoskop = "radix" Or horoskop = "horefemer" Or horoskop = "horarna" Or horoskop = "mundoskop" Or lw = "w" _
			Or (lw = "r" And daneImie = "Węzły księżycowe") Or horoskop = "projekt" Or Strings.Left(horoskop, 10) = "planetoidy" Then
			' A current radix chart prints details even when osoba1 is empty; other current charts
			' in this group skip straight to the plain print.
			If (osoba1 <> "" And (Not horoskopbiezacy)) Or (horoskopbiezacy And horoskop = "radix") Then
				' Each known prefix of osoba1 is removed by taking Len(osoba1) minus the prefix
				' length from the right, so only the part after the prefix is printed.
				If Strings.Left(osoba1, 18) = "Aspekt planetarny " Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 18), graph)
				ElseIf Strings.Left(osoba1, 18) = "Ingres planetarny " Then
					If horoskop = "mundoskop" Then
						lupPrint(osoba1, graph)
					Else
						lupPrint(Strings.Right(osoba1, Len(osoba1) - 18), graph)
					End If
				ElseIf Strings.Left(osoba1, 19) = "Zaćmienie Księżyca " Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 19), graph)
				ElseIf Strings.Left(osoba1, 17) = "Zaćmienie Słońca " Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 17), graph)
				ElseIf Strings.Left(osoba1, 14) = "Faza Księżyca " Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 14), graph)
				ElseIf Strings.Left(osoba1, 17) = "Węzły księżycowe " Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 17), graph)
				ElseIf Strings.Left(osoba1, 19) = "Progresje prymarne " Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 19), graph)
				ElseIf Strings.Left(osoba1, 13) = "Progresje sek" Then
					' CShort(True) is -1 in Visual Basic, so when spb = 0 the cut becomes 14 + 11
					' = 25 characters instead of 14; for example a 40-character osoba1 prints its
					' last 15 characters.
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 14 + 11 * CShort(spb = 0)), graph)
					' When the 10th character from the end of komentarz is a colon, the last 24
					' characters already hold seconds; otherwise 21 are taken, cut to 17 and
					' extended with ":00 GMT" to the same 24-character layout.
					If Mid(Strings.Right(komentarz, 10), 1, 1) = ":" Then
						databiez = Strings.Right(komentarz, 24)
					Else
						databiez = Strings.Right(komentarz, 21)
						databiez = Strings.Left(databiez, 17) & ":00 GMT"
					End If
					' The fixed positions are read as 1-2, 4-5, 7-10, 13-14, 16-17 and 19-20 and
					' written into the shared y, m, d, g, f and skd, so drawing this header
					' changes the date later code uses.
					y = CInt(Mid(databiez, 7, 4))
					m = CInt(Mid(databiez, 4, 2))
					d = CInt(Mid(databiez, 1, 2))
					g = CInt(Mid(databiez, 13, 2))
					f = CInt(Mid(databiez, 16, 2))
					skd = CInt(Mid(databiez, 19, 2))
					sc = "0"
				ElseIf Strings.Left(osoba1, 13) = "Progresje ter" Then
					lupPrint(Strings.Right(osoba1, Len(osoba1) - 14 + 11 * CShort(spb = 0)), graph)
					If Mid(Strings.Right(komentarz, 10), 1, 1) = ":" Then
						databiez = Strings.Right(komentarz, 24)
					Else
						databiez = Strings.Right(komentarz, 21)
						databiez = Strings.Left(databiez, 17) & ":00 GMT"
					End If
					y = CInt(Mid(databiez, 7, 4))
					m = CInt(Mid(databiez, 4, 2))
					d = CInt(Mid(databiez, 1, 2))
					g = CInt(Mid(databiez, 13, 2))
					f = CInt(Mid(databiez, 16, 2))
					skd = CInt(Mid(databiez, 19, 2))
					sc = "0"
				ElseIf Strings.Left(osoba1, 9) = "Solariusz" Or Strings.Left(osoba1, 9) = "Lunariusz" _
						Or Strings.Left(osoba1, 12) = "Planetariusz" Or Strings.Left(osoba1, 7) = "Persona" Or Strings.Left(osoba1, 5) = "Węzły" Then
					If spb = 0 Then
						' When spb = 0, daneImie and one separator are cut from the front of
						' osoba1; for example an 11-character osoba1 starting with the 9-character
						' "Solariusz" keeps its last 1 character.
						lupPrint(Strings.Right(osoba1, Len(osoba1) - Len(daneImie) - 1), graph)
					Else
						lupPrint(Trim(daneNazwisko), graph)
					End If
				ElseIf Strings.Left(daneImie, 8) = "Poczęcie" Then
					lupPrint(daneNazwisko, graph)
					zmienOsobe(osobaA1pam)
				Else
					If Trim(daneImie) <> "Horoskop efemerydalny" Then lupPrint(osoba1, graph)
				End If
			Else
				lupPrint(osoba1, graph)
			End If
			' The cursor moves down only when osoba1 is neither Nothing nor empty, so an absent
			' name leaves no blank line.
			If osoba1 <> Nothing Then lupLocate(wiersz + 2.5, 1)
			If y > 0 Then
				SprawdzDzienTygodnia(d, m, y)
				' dzienTyg is read as 12-character slots at 12 * dt + 1, so dt = 0 starts at 1;
				' the weekday is added only when y is positive.
				lupPrint(osoba2 & "  " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
			Else lupPrint(osoba2, graph)
			End If
			lupLocate(wiersz + 2.5, 1)
			' A relocated radix without odkryj prints the relocation place mt instead of osoba3.
			If horoskop = "radix" And odkryj = "" And aw = "l" Then
				lupPrint(mt, graph)
			Else
				lupPrint(osoba3, graph)
			End If
			lupLocate(wiersz + 2.5, 1)
			' The zone line is left out for lw "o", lw "j" and projected charts.
			If lw <> "o" And lw <> "j" And horoskop <> "projekt" Then lupStrefa(graph)
			If horoskop = "planetoidyTran" Then
				lupLocate(wiersz + 3.5, 1)
				osoA(graph)
			End If
		ElseIf (lw = "t" And horoskop <> "tranzegar") Or horoskop = "tmundoskop" Or horoskop = "tranzytypor" Then
			If y > 0 Then
				SprawdzDzienTygodnia(d, m, y)
				lupPrint(osoba2 & "  " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
			Else lupPrint(osoba2, graph)
			End If
			lupLocate(wiersz + 2.5, 1)
			lupPrint(osoba3, graph)
			lupLocate(wiersz + 3.5, 1)
			If Strings.Right(horoskop, 3) = "Tra" Then
				lupPrint(osobaA1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(Space(7) & " & ", graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osobaB1, graph)
			ElseIf horoskop = "tranzytypor" Then
				lupPrint("A - " & osobaA1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(Space(7) & " & ", graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint("B - " & osobaB1, graph)
			Else
				' osoA draws the base person's block under the transit data for every transit case
				' except the paired and comparison variants handled above.
				osoA(graph)
			End If
		Else
			If lw = "3" Then
				lupPrint("C - " & osobaC1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(Space(7) & "&", graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint("B - " & osobaB1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(Space(7) & "&", graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint("A - " & osobaA1, graph)
			ElseIf lw = "o" Or lw = "j" Then
				' The saved person is restored before osobaA1 to osobaA3 are printed, so a current
				' chart shows the restored values.
				If horoskopbiezacy Then zmienOsobe(osobaA1pam)
				lupPrint(osobaA1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osobaA2, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osobaA3, graph)
				lupLocate(wiersz + 2.5, 1)
			ElseIf horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "planetariusz" Or horoskop = "persona" Or horoskop = "profeksol" Then
				lupPrint(databiez, graph)
				' The weekday is computed from ysol rather than y, and only when ysol is positive.
				If ysol > 0 Then
					SprawdzDzienTygodnia(d, m, ysol)
					lupPrint("  " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupStrefa(graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
				lupLocate(wiersz + 3.5, 1)
				osoA(graph)
			ElseIf horoskop = "profekcja" Then
				lupPrint("Rok " & ysol.ToString, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint("Ukończonych lat " & (ysol - yyA).ToString, graph)
				lupLocate(wiersz + 3.5, 1)
				osoA(graph)
			ElseIf horoskop = "antiscia" Then
				osoA(graph)
			ElseIf horoskop = "syzygia" Then
				' Besides printing, this branch recomputes the chart in the order datybiez,
				' czasgw, domy, pozycje, zapTyp, aspekty, the same chain the clock branch uses.
				datybiez()
				lupLocate(wiersz + 2.5, 1)
				lupPrint(databiez, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
				lupLocate(wiersz + 4.2, 1)
				lupPrint(osobaA1, graph)
				czasgw()
				domy("")
				pozycje("")
				zapTyp()
				aspekty()
			ElseIf horoskop = "zegar" Or horoskop = "kontaktzegar" Or horoskop = "tranzegar" Then
				' Outside relocation, the current sc is kept in zeg, TabeleStref runs with zmiana
				' = "z", and zegzap is called only if the numeric zone value changed.
				If Not rektzeg Then
					zmiana = "z"
					zeg = sc
					TabeleStref()
					If Val(zeg) <> Val(sc) Then zegzap()
				End If
				datybiez()
				czasgw()
				domy("")
				pozycje("")
				zapTyp()
				aspekty()
				If horoskop = "kontaktzegar" Then
					' After kontakt draws on graph, the cursor is reset to the absolute row 2
					' rather than moved relative to the current row.
					kontakt(graph)
					lupLocate(2, 1)
				End If
				' CShort(True) is -1, so the transit clock moves 0 rows here and the other clocks
				' move 2.5 rows.
				lupLocate(wiersz + 2.5 + 2.5 * CShort(horoskop = "tranzegar"), 1)
				SprawdzDzienTygodnia(d, m, y)
				lupPrint(databiez & "  " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
				lupLocate(wiersz + 2.5, 1)
				If horoskop = "kontaktzegar" Then
					lupPrint(" & ", graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaA1, graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaA2, graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaA3, graph)
				ElseIf horoskop = "tranzegar" Then
					lupLocate(wiersz + 1.7, 1)
					osoA(graph)
				Else
					lupStrefa(graph)
				End If
			ElseIf Strings.Left(horoskop, 7) = "kontakt" Then
				If horoskopbiezacy Then
					lupPrint(daneNazwisko, graph)
				Else
					lupPrint(osobaA1, graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(Space(7) & " & ", graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaB1, graph)
				End If
				If horoskop = "kontaktTrzy" Then
					lupLocate(wiersz + 2.5, 1)
					lupPrint(Space(7) & " & ", graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaC1, graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
			ElseIf horoskop = "wektor" Then
				If horoskopbiezacy Then
					lupPrint(Strings.Right(osobaA1, Len(osobaA1) - 7), graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(Space(7) & "&", graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaA2, graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(osobaA3, graph)
				Else
					lupPrint(osobaA1, graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(Space(7) & "&", graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(databiez, graph)
					lupLocate(wiersz + 2.5, 1)
					lupPrint(mt, graph)
				End If
			ElseIf Strings.Left(horoskop, 7) = "partner" Then
				lupPrint(osobaA1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(Space(7) & "&", graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osobaB1, graph)
				lupLocate(wiersz + 2.5, 1)
				hName("Arial")
				barwa = atrament
				lupLocate(wiersz + 2.2, 1)
				' The "Progr." label appears only for partnerProg when odkryj is Nothing or empty.
				If horoskop = "partnerProg" And odkryj = Nothing Then
					lupPrint("A - Progr." & osobaA1, graph)
				Else
					lupPrint("A - " & osobaA1, graph)
				End If
				lupLocate(wiersz + 2.8, 1)
				k1 = 0
				hName("Astrolog1")
				For k As Short = 1 To 15
					' Point k is skipped when its display flag is off, when points 6, 11 and 12
					' fall outside yyB from -1 up to 2499, or when 13 and 14 are requested for a
					' chart marked bezdomB = "t".
					If Not (k = 6 And Not wysCer) And Not (k = 12 And Not wysEri) And
							Not ((k = 6 Or k = 11 Or k = 12) And (yyB < -1 Or yyB >= 2500)) And
							Not ((k = 13 Or k = 14) And bezdomB = "t") Then
						' An s1(k) value of 1000 also suppresses points 6, 11 and 12.
						If Not ((k = 6 Or k = 11 Or k = 12) And s1(k) = 1000) Then
							x1 = s2(k)
							karet = kka2(k)
							dpLupa(k, 3, graph)
							lupLocate(wiersz + 0.1, kolumna)
							' Black is used for a background value of 0 or for monochrome
							' printing, and blue otherwise.
							If tlo = 0 Or (drukuj And wydruk_mono) Then
								barwa = Color.Black
							Else
								barwa = Color.Blue
							End If
							' The sign index is the whole number of 30-degree steps plus one; for
							' example s2 = 95 gives Int(3.17) + 1 = 4, the 4th glyph in zzod.
							da(k) = CShort(Int(s2(k) / 30) + 1)
							lupPrint(Mid(zzod, da(k), 1), graph)
							lupLocate(wiersz - 0.1, kolumna)
							' The first move undoes the 0.1 glyph offset and the second starts the
							' next point's row, and k1 counts the points actually printed.
							lupLocate(wiersz + 2.2, 1)
							k1 += 1
						End If
					End If
				Next
			ElseIf horoskop = "relacja" Then
				If horoskopbiezacy Then
					lupPrint(daneNazwisko, graph)
				Else lupPrint(osobaA1 & " & " & osobaB1, graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupPrint(databiez, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
			ElseIf horoskop = "aspekty" Then
				hName("Arial")
				kredka(16)
				lupPrint(osoba2, graph)
				' sc "m", "1" and "2" get fixed labels, and any other value except "0" is printed
				' after "SC".
				If sc = "m" Then
					lupPrint("czas miejsc.", graph)
				ElseIf sc = "1" Then
					lupPrint("CŚE", graph)
				ElseIf sc = "2" Then
					lupPrint("CWE", graph)
				ElseIf sc <> "m" And sc <> "0" Then
					lupPrint("SC " & sc, graph)
				End If
				' With unic = 1 only sc "0" is labelled GMT; otherwise "0" becomes TDT, and every
				' value except "m" gets "efem.".
				If unic = 1 Then
					If sc = "0" Then lupPrint("GMT", graph)
				ElseIf sc = "0" Then
					lupPrint("TDT", graph)
				ElseIf sc <> "m" Then
					lupPrint("efem.", graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osoba3, graph)
			ElseIf horoskop = "ingresy" Then
				hName("Arial")
				kredka(16)
				lupPrint(osoba2, graph)
				If y > 0 Then
					SprawdzDzienTygodnia(d, m, y)
					lupPrint(" " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupStrefa(graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osoba3, graph)
			ElseIf horoskop = "zacma" Then
				If aw = "6" Then
					lupPrint("maximum zaćmienia :", graph)
				ElseIf aw = "7" Then
					lupPrint("czas dla linii centralnej :", graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				datybiez()
				' osoba2 is overwritten with the recomputed date, so later users of osoba2 see the
				' eclipse time; the phase branch below does the same.
				osoba2 = databiez
				lupPrint(databiez, graph)
				If y > 0 Then
					SprawdzDzienTygodnia(d, m, y)
					lupPrint(" " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupStrefa(graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
			ElseIf horoskop = "fazy" Then
				datybiez()
				osoba2 = databiez
				lupPrint(databiez, graph)
				If y > 0 Then
					SprawdzDzienTygodnia(d, m, y)
					lupPrint(" " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupStrefa(graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
			ElseIf horoskop = "elekcja" Then
				datybiez()
				lupPrint(databiez, graph)
				If y > 0 Then
					SprawdzDzienTygodnia(d, m, y)
					lupPrint(" " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
				End If
				lupLocate(wiersz + 2.5, 1)
				lupStrefa(graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(osoba3, graph)
			ElseIf horoskop = "poczęcie" Then
				datybiez()
				lupPrint(databiez, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mt, graph)
				lupLocate(wiersz + 3.5, 1)
				lupPrint(osoba1, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(datarad, graph)
				lupLocate(wiersz + 2.5, 1)
				lupPrint(mtA, graph)
			End If
		End If
	End Sub
#End Region
End Class
