Option Strict Off
Option Explicit On
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form
	
	Private gmtek As Boolean
	Private components As System.ComponentModel.IContainer
	Private blokMsgBox, skalaFormy, blokDataJul As Boolean
	Private sctab As String
	
	Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtDlugMinuty As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtSzerStopien As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtSzerMinuty As System.Windows.Forms.NumericUpDown
	Public WithEvents txtStrefa As System.Windows.Forms.TextBox
	Public WithEvents txtNS As System.Windows.Forms.TextBox
	Public WithEvents txtWE As System.Windows.Forms.TextBox
	Public WithEvents txtPanstwo As System.Windows.Forms.TextBox
	Public WithEvents txtMiasto As System.Windows.Forms.TextBox
	
	Private Sub dwa()
		'±±±±± PORÓWNANIA USTĘPUJĄCE ±±±±±
		If horoskop = "harmonpor" Then
			lw = "h"
			If razy = "n" Then
				hw = "1"
			Else
				hw = "2"
			End If
			' Harmonic and orb are read and capped only when razy is not "n".
			If hw = "2" Then
				har = CShort(txtHarmon1.Value)
				orb1 = CByte(lblStopnie.Value)
				orb2 = CByte(lblMinuty.Value)
				' The orb in decimal degrees, e.g. 2° 30' gives 2 + 30/60 = 2.5.
				orb = orb1 + CSng(orb2 / 60)
				' Harmonic 2 always gets 1° 30', and harmonic 20 and above always gets 0° 5',
				' whatever was entered. The other harmonics are capped only when the entered orb
				' is larger, e.g. harmonic 4 with 1° 10' (1.167 > 0.833) becomes 0° 50'.
				If har = 2 Then
					orb1 = 1 : orb2 = 30
				ElseIf har = 3 And orb > 1 Then 
					orb1 = 1 : orb2 = 0
				ElseIf har = 4 And orb > (50 / 60) Then 
					orb1 = 0 : orb2 = 50
				ElseIf har = 5 And orb > (40 / 60) Then 
					orb1 = 0 : orb2 = 40
				ElseIf har = 6 And orb > (30 / 60) Then 
					orb1 = 0 : orb2 = 30
				ElseIf (har > 6) And (har < 11) And orb > (20 / 60) Then 
					orb1 = 0 : orb2 = 20
				ElseIf (har >= 11) And (har < 15) And orb > (1 / 4) Then 
					orb1 = 0 : orb2 = 15
				ElseIf (har >= 15) And (har < 20) And orb > (1 / 6) Then 
					orb1 = 0 : orb2 = 10
				ElseIf har >= 20 Then 
					orb1 = 0 : orb2 = 5
				End If
				' The capped orb is written back so the form shows the value actually used.
				lblStopnie.Value = orb1
				lblMinuty.Value = orb2
			End If
			nieradix = "Porównanie harmoniczne"
			frmAstrolog.menuHarmon.Visible = False
			Me.Hide()
			frmAstrolog.Hide()
			ZrobHarmon()
			wloz = True
			frm1.Show()
			'±±±±± PORÓWNANIA ROCZNIKÓW (podstawowe i programowe) ±±±±±
		ElseIf horoskop = "partner" Then
			nieradix = "Porównanie"
			lw = "p" : zz = False
			Me.Hide()
			frmAstrolog.Hide()
			' Interpretation is offered only when both charts are Radix and opisporow is set.
			frmAstrolog.mnuInterpretuj.Visible = (nieradixA = "Radix") And (nieradixB = "Radix") And opisporow
			wloz = True
			frm1.Show()
		ElseIf horoskop = "partnerProg" Then
			nieradix = "Porównanie"
			lw = "p" : aw = "2"
			Me.Hide()
			frmAstrolog.Hide()
			frmAstrolog.mnuKrok.Visible = True
			frmDMR.Show()
		ElseIf Microsoft.VisualBasic.Left(horoskop, 7) = "kontakt" Then
			' Prefix matches on the first 11 characters, so suffixes such as "Tra" still match. If
			' nothing matches, bw keeps its previous value.
			If Microsoft.VisualBasic.Left(horoskop, 11) = "kontaktKrot" Then
				bw = "1"
			ElseIf Microsoft.VisualBasic.Left(horoskop, 11) = "kontaktStar" Then 
				bw = "2"
			ElseIf Microsoft.VisualBasic.Left(horoskop, 11) = "kontaktMlod" Then 
				bw = "3"
			ElseIf horoskop = "kontaktTrzy" Then 
				bw = "0"
			End If
			
			lw = "k"
			Me.Hide()
			frmAstrolog.Hide()
			
			' A name ending in "Tra" takes the transit path with the date form instead of the
			' plain contact.
			If Microsoft.VisualBasic.Right(horoskop, 3) <> "Tra" Then 
				nieradix = "Kontakt"
				'±±±±± KONTAKT ZWYKŁY ±±±±±
				frmMiasta.Show()
			Else
				'±±±±± TRANZYTY (W KONTAKCIE) ±±±±±
				nieradix = "Tranzyty"
				frmMiastaDMR.Show()
			End If
			frmAstrolog.Show()
			wpiszPodtytuł()
		ElseIf horoskop = "relacja" Then 
			nieradix = "Relacja"
			lw = "n" : typ = 1
			Me.Hide()
			frmAstrolog.Hide()
			frmMiasta.Show()
			wpiszPodtytuł()
		ElseIf horoskop = "zestaw" Then 
			Me.Hide()
			frmAstrolog.Hide()
			frmMiastaDMR.Show()
			wpiszPodtytuł()
		End If
	End Sub
	
	Private Sub jeden()
		' Single-person charts: the form data go to memory A (wprowadzA computes the chart), then
		' the chart is drawn in frm1, or the next form asks for what the type still needs or shows
		' the table of the type.
		wprowadzA()
		nieradixA = nieradix
		Me.Hide()
		frmAstrolog.Hide()
		' Progressions (lw "o": aw 1 Gouchon, 2 secondary, 3 tertiary, 4 to 6 the primary tables of
		' frmProgresje) and directions (lw "j": aw 1 primary, 2 solar arc), as wybierzHoroskop and the
		' chart menu's Horoskop (frmAstrolog.mnuHoroskop_Click) name them.
		If horoskop = "progrPryGou" Or horoskop = "progrOkresPryGou" Or horoskop = "dyrekPry" Or horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr" Then
			aw = "1"
		ElseIf horoskop = "progrSek" Or horoskop = "progrOkresSek" Or horoskop = "dyrekSol" Or horoskop = "dyrekOkresSol" Then
			aw = "2"
		ElseIf horoskop = "progrTer" Or horoskop = "progrOkresTer" Then
			aw = "3"
		ElseIf horoskop = "progrPryRze" Then
			aw = "4"
		ElseIf horoskop = "progrPryZod" Then
			aw = "5"
		ElseIf horoskop = "progrPryFie" Then
			aw = "6"
		End If
		If Strings.Left(horoskop, 5) = "progr" And horoskop <> "progrMid" Then lw = "o"
		If Strings.Left(horoskop, 5) = "dyrek" And horoskop <> "dyrekMid" Or horoskop = "tranzOkresDyr" Then lw = "j"
		' The Jonas cycle starts on the program's year; Następny and Poprzedni step yp from there.
		If horoskop = "jonas" Then y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2)) : yp = y
		If horoskop = "poczęcie" Then
			frmInfo.Show()
		ElseIf horoskop = "tranzOkres" Or horoskop = "tranzOkresDyr" Or horoskop = "midpunktyTra" Or horoskop = "planetoidyOkres" Or horoskop = "arabskieOkres" Or Strings.Left(horoskop, 10) = "progrOkres" Or Strings.Left(horoskop, 10) = "dyrekOkres" Then
			frmPlanety.Show()
		ElseIf horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Then
			frmAspektyG.Show()
		ElseIf horoskop = "kalendarzTranzyt" Then
			' The place and month of the calendar are asked next, as for the ephemeris calendar.
			frmMiastaMR.Show()
		ElseIf Strings.Left(horoskop, 9) = "krysztaly" Or Strings.Left(horoskop, 7) = "szukAsp" Then
			' The planet (or cusp) and aspect are chosen next; frmSzukanie then asks the years of
			' the table or the place and start of the search.
			frmSzukanie.Show()
		ElseIf horoskop = "progrPryRze" Or horoskop = "progrPryZod" Or horoskop = "progrPryFie" Then
			frmProgresje.Show()
		ElseIf horoskop = "figuryTranzyt" Then
			frmFiguryTranzytowe.Show()
		ElseIf horoskop = "firdaria" Then
			frmFirdaria.Show()
		ElseIf horoskop = "gwiazdy133" Then
			frmGwiazdy133.Show()
		ElseIf horoskop = "arabskieTab" Then
			frmArabskie.Show()
		ElseIf horoskop = "gwiazdyPrecesja" Then
			frmAspektyW.Show()
		ElseIf horoskop = "zestaw" Or horoskop = "tranzMid" Or horoskop = "progrMid" Or horoskop = "dyrekMid" Then
			' The moment of the transits, progressions or directions to the midpoints is asked first.
			frmMiastaDMR.Show()
		ElseIf horoskop = "biorezonans" Then
			' wczytajPlanety starts from the saved copy of the birth moment, as frmInfo keeps it.
			dpam = d : mpam = m : ypam = y : gpam = g : fpam = f : If liczSekundy Then skdpam = skd Else skdpam = 0
			scpam = sc
			frmBiorezonans.Show()
		ElseIf horoskop = "wektor" Or horoskop = "kontaktzegar" Then
			' The moment (or the clock's start) and its place are asked for next.
			If horoskop = "wektor" Then nieradix = "Wektor chwili" Else nieradix = "Zegar kontaktowy"
			frmMiastaDMR.Show()
		ElseIf horoskop = "profekcja" Then
			' The year of the profection (and the place of its solar return) is asked next.
			frmMiastaMR.Show()
		ElseIf horoskop = "midpunktyRad" Or horoskop = "planetoidy" Or horoskop = "arabskieRad" Or horoskop = "gwiazdy38" Then
			' Drawn from radix A at once (the radix midpoints ask no moment). The planetoids (pa), the
			' Arabic parts (parab) and the 38 stars (pa) form the outer ring round radix A (typ 2).
			If horoskop <> "midpunktyRad" Then typ = 2
			If horoskop = "arabskieRad" Then arabskie()
			If horoskop = "gwiazdy38" Then aw = "1" : wczytajGwiazdy() : gwiazdy()
			wloz = True
			frm1.Show()
			wpiszTytuł()
		ElseIf Strings.Left(horoskop, 11) = "okresharmon" Then
			frmHarmontra.Show()
		ElseIf Strings.Left(horoskop, 6) = "harmon" Then
			' As dwa does for the harmonic comparison: lw "h", hw from the option (< 1 or > 1), har
			' from the box. The transit moment (frmMiastaDMR) and the direction date (frmDMRP) are
			' asked first; both call ZrobHarmon then.
			lw = "h"
			If razy = "n" Then hw = "1" Else hw = "2" : har = CShort(txtHarmon1.Value)
			If horoskop = "harmontra" Then
				frmMiastaDMR.Show()
			ElseIf Strings.Left(horoskop, 9) = "harmondyr" Then
				frmDMRP.Show()
			Else
				nieradix = "Harmoniczna"
				ZrobHarmon()
				wloz = True
				frm1.Show()
				wpiszTytuł()
			End If
		ElseIf horoskop = "tranefem" Then
			' The eclipse or the phase that Do radixu kept (frmAstrolog.mnuDoradixu_Click) round radix A,
			' as the transits of a return's Do radixu: its moment and place come back for the head, as
			' frmMiastaDMR leaves a transit's; glowka2 computes its chart (as after Następny).
			nieradix = "Tranzyty" : typ = 2
			y = ypo : m = mpo : d = dpo : g = gpo : f = fpo : skd = skdpo : sc = scpo : unic = unicpo
			powmiasto() : osoba1 = "" : osoba3 = mt
			' Nowy clears odkryj, which names the kind to the legend, the toolbar and Następny (zw, as Tabela
			' reads it).
			If zw = "10" Then odkryj = "fazy" Else odkryj = "zacma"
			wloz = True
			frm1.Show()
			wpiszTytuł()
		ElseIf ctr = 3 Then
			' The transit chart and the transit clock keep the two rings cmdWykreslHoroskop set (wprowadz
			' resets typ): radix A inside, the moment of frmMiastaDMR outside (glowka2 computes it).
			If horoskop = "tranzyty" Or horoskop = "tranzegar" Or horoskop = "planetoidyTran" Then nieradix = "Tranzyty" : typ = 2
			frmMiastaDMR.Show()
		ElseIf horoskop = "progrPryGou" Or horoskop = "progrSek" Or horoskop = "progrTer" Or horoskop = "dyrekPry" Or horoskop = "dyrekSol" Then
			' The progressed or directed chart: radix A inside, outside the chart of the date that
			' frmMiastaDMR asks for (its lw "o"/"j" branch keeps it in ypro.., glowka2 progresses it),
			' headed by the kind of the form's record, not by a return drawn before for the same person.
			typ = 2 : nieradix = nieradixc : nieradixA = nieradix
			frmMiastaDMR.Show()
		ElseIf Strings.Right(horoskop, 6) = "ariusz" Then
			' The return of the demo's event year (ng's 2025, as frmMiastaDMR takes it): the Sun's of
			' that year, the Moon's after the first of this month, the planet's (bewu, konplan's
			' conjunction to its radix place) after the first of the year, found as wybierzHoroskop
			' finds them; glowka2 computes the chart of the moment and Następny/Poprzedni step it.
			y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2)) : m = Now.Month : d = 1 : g = 0 : f = 0 : skd = 0
			If horoskop = "solariusz" Then
				lw = "s" : ysol = y : nieradix = "Solariusz" : solar("")
			ElseIf horoskop = "lunariusz" Then
				lw = "l" : nieradix = "Lunariusz" : solar("")
			Else
				lw = "t" : aw = "4" : bw = bewu : nieradix = "Planetariusz" : sc = "0" : m = 1
				kszu = CByte(bewu) : lszu = kszu : ld = 1 : ekon = 1 : ebad = 1 : nr = 0
				konplan("konplabis")
			End If
			wloz = True
			frm1.Show()
			wpiszTytuł()
		Else
			' The chart of the lunar nodes takes its houses from the node (wprowadz computes them
			' with lw "r") and its name, as the stored ones have it.
			If lw = "w" Then domy("") : nieradix = "Węzły księżycowe"
			' The local space names its chart in the head (podglowka), not the kind drawn before.
			If horoskop = "przestrzen" Then nieradix = "Przestrzeń lokalna"
			' The persona of body bewu: the moment the Sun first comes back to its natal place after
			' the birth (konplan), as Zestaw 6 finds it.
			If horoskop = "persona" Then
				kszu = 1 : lszu = CByte(bewu) : ld = 1 : ekon = 1 : ebad = 1 : nr = 0
				konplan("konplabis") : czasgw() : domy("") : pozycje("") : nieradix = "Persona"
			End If
			wloz = True
			frm1.Show()
			wpiszTytuł()
		End If
	End Sub
	
	Private Sub trzy()
		nieradix = "Potrójny" : lw = "3"
		If horoskop = "tranzytypor" Then
			Me.Hide()
			frmAstrolog.Hide()
			wpiszPodtytuł()
			frmMiastaDMR.Show()
		Else
			Me.Hide()
			frmAstrolog.Hide()
			wloz = True
			frm1.Show()
			wpiszTytuł()
		End If
	End Sub
	
	Public Sub MozliwoscWpisuMiast()
		Akcept = True
		'±±±±± WPROWADZANIE DANYCH MIEJSCOWOŚCI ±±±±±
		If nieradixc <> "Projekt" Then 
			If sc = "?" Then 
				Akcept = False
				MsgBox(" Podana godzina jest niezdefiniowana ze względu na zmianę czasu", MsgBoxStyle.Exclamation, "WPROWADZANIE DANYCH Z FORMULARZA DANYCH")
				Exit Sub
			ElseIf txtMiasto.Text = vbNullString Then 
				Akcept = False
				MsgBox("Uzupełnij nazwę miejscowości", MsgBoxStyle.Exclamation, "NAZWA MIEJSCOWOŚCI")
				txtMiasto.ReadOnly = False
				txtMiasto.Focus()
			ElseIf txtPanstwo.Text = vbNullString Then 
				Akcept = False
				MsgBox("Uzupełnij nazwę państwa", MsgBoxStyle.Exclamation, "NAZWA PAŃSTWA")
				txtPanstwo.ReadOnly = False
				txtPanstwo.Focus()
			ElseIf (txtDlugStopien.Text = vbNullString) Or (txtDlugMinuty.Text = vbNullString) Or (txtWE.Text = vbNullString) Or (txtSzerStopien.Text = vbNullString) Or (txtSzerMinuty.Text = vbNullString) Or (txtNS.Text = vbNullString) Then 
				Akcept = False
				MsgBox("Uzupełnij współrzędne miejscowości", MsgBoxStyle.Exclamation, "WSPÓŁRZĘDNE MIEJSCOWOŚCI")
				' Focus goes to the first empty field, in the same order as the test above.
				If txtDlugStopien.Text = vbNullString Then
					txtDlugStopien.ReadOnly = False
					txtDlugStopien.Focus()
				ElseIf txtDlugMinuty.Text = vbNullString Then 
					txtDlugMinuty.ReadOnly = False
					txtDlugMinuty.Focus()
				ElseIf txtWE.Text = vbNullString Then 
					txtWE.ReadOnly = False
					txtWE.Focus()
				ElseIf txtSzerStopien.Text = vbNullString Then 
					txtSzerStopien.ReadOnly = False
					txtSzerStopien.Focus()
				ElseIf txtSzerMinuty.Text = vbNullString Then 
					txtSzerMinuty.ReadOnly = False
					txtSzerMinuty.Focus()
				ElseIf txtNS.Text = vbNullString Then 
					txtNS.ReadOnly = False
					txtNS.Focus()
				End If
			ElseIf (txtStrefa.Text = vbNullString) And (nieradixc <> "Kontakt") And (Microsoft.VisualBasic.Left(txtImie.Text, 7) <> "Kontakt") Then 
				Akcept = False
				MsgBox("Brak określonej strefy czasowej", MsgBoxStyle.Exclamation, "STREFA CZASOWA")
			ElseIf mpol = "p" Then 
				'±±±±± METODA POLSKA ±±±±±
				ZnajdzPanstwo()
				' The coordinates are checked only when ZnajdzPanstwo leaves Akcept False. Only
				' the first coordinate out of range is cleared and focused.
				If Not Akcept Then
					'±±±±±  Sprawdzenie wpisanych współrzędnych ±±±±±
					If (lm < lmin) Or (lm > lmax) Then 
						txtDlugStopien.ReadOnly = False
						txtDlugMinuty.ReadOnly = False
						txtDlugStopien.Text = vbNullString
						txtDlugMinuty.Text = vbNullString
						txtDlugStopien.Focus()
					ElseIf (bm < bmin) Or (bm > bmax) Then 
						txtSzerStopien.ReadOnly = False
						txtSzerMinuty.ReadOnly = False
						txtSzerStopien.Text = vbNullString
						txtSzerMinuty.Text = vbNullString
						txtSzerStopien.Focus()
					End If
				End If
			ElseIf mpol = "z" Then 
				'±±±±± METODA ZAGRANICZNA ±±±±±
				ZnajdzPanstwo()
				If Not Akcept Then
					'±±±±±  Sprawdzenie wpisanych współrzędnych ±±±±±
					If (lm < lmin) Or (lm > lmax) Then 
						txtDlugStopien.ReadOnly = False
						txtDlugMinuty.ReadOnly = False
						' Unlike the Polish method, the hemisphere letters are cleared as well.
						txtWE.ReadOnly = False
						txtDlugStopien.Text = vbNullString
						txtDlugMinuty.Text = vbNullString
						txtWE.Text = vbNullString
						txtDlugStopien.Focus()
					ElseIf (bm < bmin) Or (bm > bmax) Then 
						txtSzerStopien.ReadOnly = False
						txtSzerMinuty.ReadOnly = False
						txtNS.ReadOnly = False
						txtSzerStopien.Text = vbNullString
						txtSzerMinuty.Text = vbNullString
						txtNS.Text = vbNullString
						txtSzerStopien.Focus()
					End If
				End If
			End If
			' This runs after every branch above, including those that set Akcept to False.
			If Val(txtTablica.Text) > 0 Then 
				znajdzPoczatekTablicy()
				' Local time "m" entered for a year after the table start is replaced by the zone
				' from TabeleStref, but only when that lookup returns something.
				If (y > ypocz) And (txtStrefa.Text = "m") Then 
					TabeleStref()
					If sc <> vbNullString Then 
						txtStrefa.Text = sc
						MsgBox("Dla wprowadzonego roku obowiązywał już czas strefowy.", MsgBoxStyle.Information, "STREFA CZASOWA")
					End If
				ElseIf (y < 1884) And (txtStrefa.Text <> "m") And Not (gmtek Or (tetetka = "n")) Then 
					MsgBox("Dla wprowadzonego roku obowiązywał czas miejscowy.", MsgBoxStyle.Information, "STREFA CZASOWA")
					sc = "m"
					txtStrefa.Text = sc
					zmiana = "0"
				End If
			Else
				' Val gives 0 for empty or non-numeric text, so tetka is cleared then too.
				tetka = vbNullString
			End If
		End If
	End Sub
End Class
