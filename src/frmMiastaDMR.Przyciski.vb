' Takes a place's time and geographic coordinates for a chart, checks them when OK is pressed,
' copies them into shared global variables and opens the next form chosen by the chart type in
' horoskop (and sometimes lw). The OK handler validates in a fixed order: coordinates present,
' city and country names, Polish coordinate ranges, an undefined zone marker, then year ranges for
' minor bodies. Only then are date, time, zone, longitude and latitude stored and the dispatch
' run. Exit hides the form and restores the menu or previous form. The text-box handlers cap name
' length, record typing in nom and, on leaving an empty-coordinate city, offer to pick coordinates
' from a town list.
Partial Public Class frmMiastaDMR
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reset when the city box is entered and set when it is left, so the question about using a
	''' listed town is asked at most once per visit.
	''' </summary>
	Dim blokMsgBox As Boolean
	
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		' gFlag is 1 during validation and 2 once the data is accepted; after konplan a value of 0
		' makes the search form open.
		gFlag = 1
		If txtDlugStopien.Text = Nothing Or txtDlugMinuty.Text = Nothing Or txtWE.Text = Nothing Or txtSzerStopien.Text = Nothing Or txtSzerMinuty.Text = Nothing Or txtNS.Text = Nothing Then
			MsgBox("Uzupełnij współrzędne geograficzne",  MsgBoxStyle.Exclamation,"Wprowadzanie współrzędnych geograficznych")
			' nom is set to 1 by typing in the city or country box; without typing, the first
			' empty coordinate box is unlocked and focused, otherwise focus goes to the town list
			' (Polish) or cmdCzasZegarowy.
			If nom = 0 Then
				If txtDlugStopien.Text = Nothing Then
					txtDlugStopien.ReadOnly = False
					txtDlugStopien.Focus()
				ElseIf txtDlugMinuty.Text = Nothing Then 
					txtDlugMinuty.ReadOnly = False
					txtDlugMinuty.Focus()
				ElseIf txtWE.Text = Nothing Then 
					txtWE.ReadOnly = False 
					txtWE.Focus()
				ElseIf txtSzerStopien.Text = Nothing Then 
					txtSzerStopien.ReadOnly = False
					txtSzerStopien.Focus()
				ElseIf txtSzerMinuty.Text = Nothing Then 					
					txtSzerMinuty.ReadOnly = False
					txtSzerMinuty.Focus()
				ElseIf txtNS.Text = Nothing Then
					txtNS.ReadOnly = False
					txtNS.Focus()
				End If
			ElseIf optPolskie.Checked = True Then 
					cboMiasta.Focus()
			Else
					cmdCzasZegarowy.Focus()
			End If
			Exit Sub
		Else
			If txtMiasto.Text = "" Or txtPanstwo.Text = "" Then
				MsgBox("Uzupełnij brakujące dane",  MsgBoxStyle.Exclamation,"Wprowadzanie czasu i współrzędnych miasta")				
				If txtMiasto.Text = "" Then
					txtMiasto.Focus()
				ElseIf txtPanstwo.Text = "" Then 
					txtPanstwo.Focus()
				End If
				Exit Sub
			End If
			' For a Polish town longitude degrees must lie in 14..26 and be east; for example 21 E
			' passes while 13 E clears the degree box and stops.
			If (CDec(txtDlugStopien.Value) > 26 Or CDec(txtDlugStopien.Value) < 14 Or txtWE.Text <> "E") And optPolskie.Checked = True Then
				MsgBox( "Wprowadzone współrzędne geograficzne są nieprawidłowe.",  MsgBoxStyle.Exclamation,"Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
				txtDlugStopien.Text = ""
				txtDlugStopien.Focus()
				Exit Sub
			End If
			' Polish latitude must lie in 49..55 degrees north.
			If (CDec(txtSzerStopien.Value)>55 Or CDec(txtSzerStopien.Value) < 49 Or txtNS.Text<>"N") And optPolskie.Checked = True Then
				MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe",  MsgBoxStyle.Exclamation,"Wprowadzanie współrzędnych geograficznych miejscowości polskiej")				 
				txtSzerStopien.Text = ""
				txtSzerStopien.Focus()
				Exit Sub
			End If
			' A zone value of "?" marks an hour that does not exist or is ambiguous because of the
			' clock change, so no chart is computed.
			If sc = "?" Then
				MsgBox(" Podana godzina jest niezdefiniowana ze względu na zmianę czasu",  MsgBoxStyle.Exclamation,"Wprowadzanie czasu i współrzędnych miasta")
				Exit Sub
			End If
			' Bodies with kszu 6, 11 or 12 in aspect, ingress or search modes are only computed
			' for years from -1 to 2499.
			If (Strings.Left(horoskop, 7) = "szukAsp" Or (lw = "f" And (aw = "4" Or aw = "5")) Or horoskop = "aspekty" Or horoskop = "ingresy") And (kszu = 6 Or kszu = 11 Or kszu = 12) And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
				MsgBox("Planetka poza zakresem czasowym obliczeń",  MsgBoxStyle.Exclamation,"Wprowadzanie czasu i współrzędnych miasta")
				Exit Sub
			End If
			If horoskop = "planetoidyTran" And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
				MsgBox("Planetki poza zakresem czasowym obliczeń",  MsgBoxStyle.Exclamation,"Wprowadzanie czasu i współrzędnych miasta")
				Exit Sub
			End If
			' The year is built by joining two 2-character pieces of ng, e.g. "19" and "84" give
			' 1984.
			y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
			' For listed demo persons in transit mode with opistran, date, time, zone, place and
			' table are replaced by fixed values; gmtek is cleared so the zone and table are saved
			' below.
			If horoskop = "tranzyty" And opistran = True And (osobaA1 = "Jan Kowalski" Or osobaA1 = "Zofia Malinowska" Or osobaA1 = "Artur Nowak") Then
				Data.Value = New DateTime(2025, 6, 15)
				Czas.Value = New DateTime(2025, 6, 15, 14, 0, 0)
				txtStrefa.Text ="2"
				txtMiasto.Text = "Warszawa"
				txtDlugStopien.Value = 21
				txtDlugMinuty.Value = 2
				txtSzerStopien.Value = 52
				txtSzerMinuty.Value = 12
				txtTablica.Text = "3"
				tetkamiast = "3"
				tetka = tetkamiast
				gmtek = False
				MsgBox("Dla osób ze spisu Demo w celach interpretacyjnych przyjęto miejscowość tranzytu Warszawa i czas tranzytu 15.06.2025 14:00 CWE",  MsgBoxStyle.Exclamation,"Wprowadzanie czasu i współrzędnych miasta")
			End If
			m = Data.Value.Month
			d = Data.Value.Day
			g = Czas.Value.Hour
			f = Czas.Value.Minute
			' Seconds are kept only when liczSekundy is on; otherwise skd is 0.
			If liczSekundy Then skd = Czas.Value.Second Else skd = 0
		End If
		sc = txtStrefa.Text
		yform = 2025
		mform = CInt(m)
		dform = CInt(d)
		gform = CInt(g)
		fform = CInt(f)
		If liczSekundy = True Then skdform = CInt(skd)
		sform = CInt(skd)
		ustawJul = False
		scform = sc
		' CByte keeps degrees within 0..255; 21 degrees 2 minutes gives lm = 21.0333, negated for
		' west.
		l1m = CByte(txtDlugStopien.Value)
		l2m = CByte(txtDlugMinuty.Value)
		lm = l1m + (l2m / 60)
		dg = txtWE.Text
		If dg = "W" Then lm = -lm
		' 52 degrees 12 minutes gives bm = 52.2, negated for south.
		b1m = CByte(txtSzerStopien.Value)
		b2m = CByte(txtSzerMinuty.Value)
		bm = b1m + (b2m / 60)
		sg = txtNS.Text
		If sg = "S" Then bm = -bm
		mt = Trim(txtMiasto.Text)
		' Country and mpol are set to Polska and "p" here, replacing what txtPanstwo_Leave
		' derived.
		ptw="Polska"
		txtPanstwo.Text = ptw
		mpol = "p"
		wkd = CBool(chkDomy.Checked)
		' Houses are dropped only when chkDomy is unchecked, lw is "t" and the chart is neither
		' "wektor" nor graphic.
		If wkd = False And lw = "t" And horoskop <> "wektor" And grafik = False Then
			bezdom = "t"
			sd = "Bez domów"
		Else
			bezdom = "n"
			sd = sysd
		End If
		' The zone and table are saved only when gmtek is False.
		If gmtek = False Then
			strefazap = sc
			tetkazap = tetka
		End If
		osoba1 = ""
		' datybiez fills databiez, which becomes the second title line; the third is the city.
		Call datybiez()
		osoba2 = databiez
		osoba3 = mt
		unic = 1
		Me.Hide()
		frmAstrolog.Hide()
		gFlag = 2
		wloz=True
		' Dispatch on the chart type; several branches end the handler, the rest fall through to
		' the later checks.
		If horoskop = "tranzyty" Or horoskop = "tranzMid" Then
			frmAstrolog.mnuKrok.Text = "Krok " & Trim(Str(krok)) & " " & jed
		ElseIf horoskop = "tattwydzienne" Then
			Call wpiszTytuł()
			frmTattwy.Show()
			frmAstrolog.Show()
			Exit Sub
		ElseIf horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "aspekty" Or horoskop = "ingresy" Then
			' Search modes copy the moment into the pam fields before konplan; if gFlag comes back
			' as 0 the search form is shown and the handler stops, otherwise the later paths run.
			ekon = 1
			ebad = 1
			ypam = CShort(y)
			mpam = CShort(m)
			dpam = CShort(d)
			gpam = CShort(g)
			fpam = CShort(f)
			If liczSekundy = True Then skdpam = CShort(skd)
			scpam = sc
			Call konplan("konplabis")
			If gFlag = 0 Then
				frmSzukanie.Show()
				Call wpiszPodtytuł()
				frmAstrolog.Show()
				Exit Sub
			End If
		ElseIf grafik = True Then
			ytd = y
			mtd = m
			dtd = d
		ElseIf Strings.Left(horoskop,6) = "harmon" Then
			Call ZrobHarmon()
		End If
		' The type is switched to "mundoskop" so czasgw, domy and pozycje compute a mundane chart,
		' then restored before showing frm1.
		If horoskop = "tmundoskop" Then
			horoskop = "mundoskop"
			Call czasgw()
			Call domy("")
			Call pozycje("")
			For i1 As Short = 1 To 20
				' In Vedic mode aya is added and the longitude brought into 0..360, e.g. 370
				' becomes 10; it is removed again after the conversion.
				If ved = True Then
					s(i1) = s(i1) + aya
					s(i1) = s(i1) - 360 * Int(s(i1) / 360)
				End If
				' Taken together, the index conditions let through only bodies 1, 2, 13, 14, 15
				' and 18, plus 19 and 20 when their display flags are on.
				If Not(i1 = 16 Or (i1=6 And wysCer = False) Or (i1=12 And wysEri = False) Or (i1 = 17 And wysChi = False) Or (i1 = 19 And wysVtx = False) Or (i1 = 20 And wysPkt = False) Or ((i1 = 6 Or i1 = 11 Or i1 = 12 Or i1 = 17) And (yyA < -1 Or yyA > 2500))) And (i1 < 3 Or (i1 > 12 And i1 <> 17)) Then
					If i1>2 Then vaA(i1) = 0
					' Declination from ecliptic longitude s and latitude va with obliquity eps; q
					' converts degrees to radians and arcsine is formed as atan(y / sqrt(1 -
					' y*y)).
					ygrek(i1) = Math.Sin(va(i1) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(i1) * q) * Math.Sin(s(i1) * q)
					ygrek(i1) = Math.Atan(ygrek(i1) / Math.Sqrt(1 - ygrek(i1) * ygrek(i1))) / q
					' Index 14 takes its right ascension directly from lc instead of converting.
					If i1=14 Then
						rek(i1) = lc
					Else
						' Right ascension via atan(x1 / y1); since CShort(True) is -1, the next
						' lines add pi when y1 < 0 and pi2 when x1 < 0 with y1 > 0 to fix the
						' quadrant.
						x1 = Math.Cos(eps) * Math.Cos(va(i1) * q) * Math.Sin(s(i1) * q) - Math.Sin(eps) * Math.Sin(va(i1) * q)
						y1 = Math.Cos(va(i1) * q) * Math.Cos(s(i1) * q)
						rek(i1) = Math.Atan(x1 / y1)
						rek(i1) = rek(i1) - pi * CShort(y1 < 0)
						rek(i1) = rek(i1) - pi2 * CShort(x1 < 0 And  y1 > 0)
						rek(i1) = rek(i1) / q
					End If
				End If
				If ved = True Then
					s(i1) = s(i1) - aya
					s1(i1) = s(i1) - 360 * Int(s(i1) / 360)
				End If
			Next
			horoskop = "tmundoskop"
			wloz = True
			frm1.Show()
			Call wpiszTytuł()
			frmAstrolog.Show()
			Exit Sub
		End If
		' For lw "o" or "j" (not a Mid type) the moment is kept in the pro fields and the chart
		' form opens.
		If (lw = "o" Or lw = "j") And Strings.Right(horoskop, 3) <> "Mid" Then
			ypro = CShort(y)
			mpro = CShort(m)
			dpro = CShort(d)
			gpro = CShort(g)
			fpro = CShort(f)
			spro = CShort(skd)
			wloz = True
			frm1.Show()
			Call wpiszTytuł()
			frmAstrolog.Show()
			Exit Sub
		End If
		' Midpoint variants also keep the zone in scpro and open the midpoint form.
		If horoskop = "tranzMid" Or horoskop = "progrMid" Or horoskop = "dyrekMid" Then
			ypro = CShort(y)
			mpro = CShort(m)
			dpro = CShort(d)
			gpro = CShort(g)
			fpro = CShort(f)
			spro = CShort(skd)
			scpro = sc
			frmMidpunkty.Show()
			Call wpiszTytuł()
			frmAstrolog.Show()
			Exit Sub
		End If
		If horoskop = "sfera" Then
			frmSferyczne.Show()
			Call wpiszTytuł()
			frmAstrolog.Show()
			Exit Sub
		End If
		' For a chart set the moment, place and title lines go into the zest fields, lupKopia is
		' reset and steruj draws the set.
		If horoskop = "zestaw" Then
			frmAstrolog.Hide()
			Me.Hide()
			frmAstrolog.Show()
			yzest = CShort(y)
			mzest = CShort(m)
			dzest = CShort(d)
			gzest = CShort(g)
			fzest = CShort(f)
			skdzest = CShort(skd)
			sczest = sc
			lmzest = lm
			bmzest = bm
			lupKopia = 0
			osoba1zest = Nothing
			Call datybiez()
			osoba2zest = databiez
			osoba3zest = Trim(txtMiasto.Text)
			Call steruj(graph)
			Exit Sub
		End If
		' Transits for lw "3" compute the chart now and copy the 12 cusps and 20 positions and ka
		' values into the third slot, titled "Tranzyty".
		If lw = "3" And horoskop = "tranzytypor" Then
			ypro = CShort(y)
			mpro = CShort(m)
			dpro = CShort(d)
			gpro = CShort(g)
			fpro = CShort(f)
			spro = CShort(skd)
			Call czasgw()
			Call domy("")
			Call pozycje("")
			osobaC1 = "Tranzyty"
			osobaC2 = osoba2
			osobaC3 = osoba3
			For i1 As Short = 1 To 12
				xx3(i1) = x(i1)
			Next
			For i1 As Short = 1 To 20
				s3(i1) = s(i1)
				kka3(i1) = ka(i1)
			Next
			frm1.Show()
			Call wpiszTytuł()
			frmAstrolog.Show()
			Exit Sub
		ElseIf horoskop <> "elekcja" And horoskop <> "pusty" Then
			wyliczone = True
			wloz = True
			frm1.Show()
			Call wpiszTytuł()
			frmAstrolog.Show()
			Exit Sub
		End If
		' Election path: verdat runs only when dni is 7, then eleOK starts the election
		' calculation.
		frmAstrolog.Hide()
		frmElekcja.Show()
		Call wpiszTytuł()
        If dni = 7 Then Call verdat()
        frmAstrolog.Show()
        frmElekcja.eleOK(graph)
	End Sub
	
	''' <summary>
	''' Cancels input with gFlag 0; "horefemer" hides the step menus, "harmontra" returns to
	''' frmDane, election modes reset dni and lw and reopen their form, others reload menu 1.
	''' </summary>
	Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
		Me.Hide()
		frmAstrolog.Hide()
		gFlag = 0
		If horoskop = "horefemer" Then
			frmAstrolog.mnuKrok.Visible = False
			frmAstrolog.mnuCiagly.Visible = False
			frmAstrolog.mnuZmiana.Visible = False
		ElseIf horoskop = "harmontra" Then
			frmDane.Show()
			frmAstrolog.menuHarmon.Visible = True
			Call wpiszPodtytuł()
			frmAstrolog.Show()
			Exit Sub
		ElseIf horoskop = "elekcja" Or horoskop = "pusty" Then
			dni = 0
			lw = ""
			frmElekcja.Show()
			Call wpiszPodtytuł()
			frmAstrolog.Show()
			Exit Sub
		End If
		Call wczytajMenu(1)
	End Sub
	
	Private Sub txtMiasto_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiasto.Enter
		blokMsgBox = False
	End Sub

    ''' <summary>
    ''' Enter, or any key except backspace once the text holds 25 characters, is swallowed and focus
    ''' moves to the country box.
    ''' </summary>
    Private Sub txtMiasto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 13 Or (Len(txtMiasto.Text) = 25 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanej miejscowości")
            KeyAscii = 0
            txtPanstwo.Focus()
        ElseIf txtMiasto.ReadOnly = True Then
            MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowa miejscowość""", MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
            cmdNoweMiasto.Focus()
        End If
        ' A key code of 0 marks the key as handled so nothing is inserted; nom records that the
        ' user typed.
        e.KeyChar = Chr(KeyAscii)
        nom = 1
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtMiasto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiasto.Leave
        ' Runs only for a non-empty city with all four coordinate boxes empty; Yes sets okinfo 1
        ' and opens the town list, No sets okinfo 2 for manual entry.
        If blokMsgBox = False And txtMiasto.Text <> Nothing And (txtDlugStopien.Text = Nothing And txtDlugMinuty.Text = Nothing And txtSzerStopien.Text = Nothing And txtSzerMinuty.Text = "") Then
            blokMsgBox = True
            mt = Trim(txtMiasto.Text)
            If optPolskie.Checked Then
                result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" & vbNewLine & vbNewLine & "Alternatywnie możesz sam wprowadzić współrzędne geograficzne nowej miejscowości nie korzystając ze spisu", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI")

                If result = vbYes Then
                    okinfo = 1
                    cboMiasta.Focus()
                Else
                    okinfo = 2
                    txtDlugStopien.Focus()
                End If
            Else
                result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" & vbNewLine & vbNewLine & "Alternatywnie możesz wybrać państwo z rozwijalnej listy państw, a następnie wprowadzić współrzędne geograficzne nowej miejscowości", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI")

                If result = vbYes Then
                    okinfo = 1
                    cboTowns.Focus()
                Else
                    okinfo = 2
                    cboPanstwo.BringToFront()
                    cboPanstwo.Focus()
                End If
            End If
        End If


    End Sub

    Private Sub txtPanstwo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Same length and Enter handling as the city box, moving on to the longitude degrees.
        If KeyAscii = 13 Or (Len(txtPanstwo.Text) = 25 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego państwa")
            KeyAscii = 0
            txtDlugStopien.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        nom = 1
        If KeyAscii = 0 Then e.Handled = True
    End Sub
	
    ''' <summary>
    ''' mpol is "p" only for exactly "Polska", else "z"; an empty country with a city filled in
    ''' keeps focus here.
    ''' </summary>
    Private Sub txtPanstwo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPanstwo.Leave
        If txtPanstwo.Text <> Nothing Then
            ptw = Trim(txtPanstwo.Text)
            If ptw = "Polska" Then
                mpol = "p"
            Else
                mpol = "z"
            End If
        Else
            If txtMiasto.Text <> "" Then
                MsgBox("Wprowadż nazwę państwa",  MsgBoxStyle.Exclamation,"Wprowadzanie danych horoskopowych")
                txtPanstwo.Focus()
            End If
        End If
    End Sub
End Class
