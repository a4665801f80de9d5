' Turns the projected-chart form's entries into shared chart data when OK is clicked. The name is
' split into first name and surname, and the date and time fields are stored for datybiez. Each
' body's sign, degree and minute become one ecliptic longitude in Deklar.s, and house cusps go to
' Deklar.x. Mercury and Venus are checked against their distance from the Sun. Any required entry
' that is missing beeps and leaves the handler, so values already written to shared state stay as
' they are; only a full pass sets the mode flags and shows frm1 and frmAstrolog.
Option Strict Off
Option Explicit On
Partial Friend Class frmProjekt
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads the fields strictly top to bottom. Name, Sun, Moon, Mercury, Venus, Mars, Jupiter and
	''' Saturn are required; the optional bodies and the houses depend on their checkboxes.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' One Byte counter per sign lookup; each only needs 1 to 12 (aa also runs to 18).
		Dim a, b, c, d, f, g, h, i, j, k, l, m, n, o, p, q, s, t, u, v, w, x, y, z, aa As Byte
		imienazw = Trim(txtImieNazwisko.Text)
		'WPROWADZONE DANE----------------------------------------------------
		If imienazw <> "" Then		 '<=START
			' Scans for the first space. For "Jan Kowalski" the loop stops at 4; for a single word
			' it runs to the last character instead.
			Deklar.i = 0
			Do 
				Deklar.i = Deklar.i + 1
				wyraz = Mid(imienazw, Deklar.i, 1)
			Loop Until wyraz = " " Or Deklar.i = Len(imienazw)
			' Trim removed any trailing space, so reaching the length means no space was found and
			' the whole text is the surname.
			If Deklar.i = Len(imienazw) Then
				imieproj = ""
				nazwiskoproj = imienazw
			Else
				' Left takes i-1 characters and Right takes the rest. "Jan Maria Kowalski" gives
				' first name "Jan" and surname "Maria Kowalski".
				imieproj = Microsoft.VisualBasic.Left(imienazw, Deklar.i - 1)
				nazwiskoproj = Microsoft.VisualBasic.Right(imienazw, Len(imienazw) - Deklar.i)
			End If
		Else
			' An empty name stops the handler before any date or position is read.
			MsgBox("Określ horoskop projektowany, wpisując imię nazwisko / wydarzenie", MsgBoxStyle.Exclamation, "Horoskop projektowany - wprowadzanie danych")
			txtImieNazwisko.Focus()
			Exit Sub
		End If
		nazwis = nazwiskoproj
		osoba1 = imienazw
		' Surname first; when the first name is empty, Trim drops the space that was added.
		osobaSpis = Trim(nazwiskoproj & " " & imieproj)
		' Val reads the leading number, so an empty or non-numeric field gives 0, and CInt rounds
		' any fraction.
		Deklar.d = CInt(Val(txtDzien.Text))
		Deklar.m = CInt(Val(txtMiesiac.Text))
		Deklar.y = CInt(Val(txtRok.Text))
		Deklar.g = CInt(Val(txtGodzina.Text))
		Deklar.f = CInt(Val(txtMinuty.Text))
		skd = CInt(Val(txtSekundy.Text))
		' Called only after day, month, year, hour, minute and second are set; its result is then
		' read from databiez.
		datybiez()
		
		osoba2 = databiez
		mt = txtMiejscowosc.Text
		If mt <> "" Then
			osoba3 = mt
		Else
			osoba3 = ""
		End If
		' Only the first unticked body in the order 9, 10, 11, 6, 12 sets ir/ip. Every unticked
		' body gets the 1000 marker, because its block below only writes when ticked.
		If Not lblPlaneta9.Checked Then
			' ip depends on which body was found first: 8 for slot 9, 9 for slot 10, 10 for slot
			' 11, 11 for Chiron's slot 6 and 12 for slot 12. Both ir and ip are 0 when every body
			' is ticked.
			ir = 1
			ip = 8
			Deklar.s(9) = 1000
		ElseIf Not lblPlaneta10.Checked Then 
			ir = 1
			ip = 9
			Deklar.s(10) = 1000
		ElseIf Not lblPlaneta11.Checked Then 
			ir = 1
			ip = 10
			Deklar.s(11) = 1000
		ElseIf Not lblPlaneta6.Checked Then 
			ir = 1
			ip = 11
			Deklar.s(6) = 1000
		ElseIf Not lblPlaneta12.Checked Then 
			ir = 1
			ip = 12
			Deklar.s(12) = 1000
		Else
			ir = 0
			ip = 0
		End If
		' Marks every unticked body, not just the first one found above.
		If Not lblPlaneta9.Checked Then Deklar.s(9) = 1000
		If Not lblPlaneta10.Checked Then Deklar.s(10) = 1000
		If Not lblPlaneta11.Checked Then Deklar.s(11) = 1000
		If Not lblPlaneta6.Checked Then Deklar.s(6) = 1000
		If Not lblPlaneta12.Checked Then Deklar.s(12) = 1000
		
		'SŁOŃCE----------------------------------------------------------
		'ANALIZA DANYCH
		If lst128s.Text <> "" And lst128m.Text <> "" And lst128z.Text <> "" Then
			
			' zzod holds one character per sign in zodiac order, so a match at position a puts the
			' sign's start at 30*(a-1). If nothing matches, da(1) keeps whatever it held before.
			For a = 1 To 12
				If Mid(zzod, a, 1) = lst128z.Text Then da(1) = 30 * (a - 1) : Exit For
			Next 
			
			' Minutes become fractional degrees. Third sign, 12° 30' gives 60 + 12 + 0.5 = 72.5.
			Deklar.s(1) = da(1) + Val(lst128s.Text) + (Val(lst128m.Text) / 60)
		Else
			' Any empty Sun field beeps and exits before later bodies or the mode flags are
			' touched.
			Beep()
			Exit Sub
		End If
		
		'KSIĘŻYC--------------------------------------------------------------
		'ANALIZA DANYCH
		If lst129s.Text <> "" And lst129m.Text <> "" And lst129z.Text <> "" Then
			
			For b = 1 To 12
				If Mid(zzod, b, 1) = lst129z.Text Then da(2) = 30 * (b - 1) : Exit For
			Next 
			
			Deklar.s(2) = da(2) + Val(lst129s.Text) + (Val(lst129m.Text) / 60)
		Else
			Beep()
			Exit Sub
		End If
		
		'MERKURY----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst130s.Text <> "" And lst130m.Text <> "" And lst130z.Text <> "" Then
			
			For c = 1 To 12
				If Mid(zzod, c, 1) = lst130z.Text Then da(3) = 30 * (c - 1) : Exit For
			Next 
			
			Deklar.s(3) = da(3) + Val(lst130s.Text) + (Val(lst130m.Text) / 60)
			
			' A difference of 332 or more wraps across 0°/360° and still counts as close. Sun 355
			' and Mercury 10 give 345, which is accepted (15° apart); Sun 100 and Mercury 130 give
			' 30, which is rejected.
			If Not (Math.Abs(Deklar.s(3) - Deklar.s(1)) <= 28 Or Math.Abs(Deklar.s(3) - Deklar.s(1)) >= 332) Then
				'ZABEZPIECZENIA
				lst130z.Text = "  "
				Beep()
				MsgBox("Merkury nie może oddalić się od Słońca więcej niż 28 stopni")
				Exit Sub
			End If
		Else
			Beep()
			Exit Sub
		End If
		
		'WENUS----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst131s.Text <> "" And lst131m.Text <> "" And lst131z.Text <> "" Then
			
			For d = 1 To 12
				If Mid(zzod, d, 1) = lst131z.Text Then da(4) = 30 * (d - 1) : Exit For
			Next 
			
			Deklar.s(4) = da(4) + Val(lst131s.Text) + (Val(lst131m.Text) / 60)
			
			' Same wrap test as Mercury, with 313 = 360 − 47. Sun 10 and Venus 340 give 330, which
			' is accepted.
			If Not (Math.Abs(Deklar.s(4) - Deklar.s(1)) <= 47 Or Math.Abs(Deklar.s(4) - Deklar.s(1)) >= 313) Then
				'ZABEZPIECZENIA
				lst131z.Text = ""
				Beep()
				MsgBox("Wenus nie może oddalić się od Słońca więcej niż 47 stopni")
				Exit Sub
			End If
		Else
			Beep()
			Exit Sub
		End If
		
		'MARS----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst132s.Text <> "" And lst132m.Text <> "" And lst132z.Text <> "" Then
			
			For f = 1 To 12
				If Mid(zzod, f, 1) = lst132z.Text Then da(5) = 30 * (f - 1) : Exit For
			Next 
			
			Deklar.s(5) = da(5) + Val(lst132s.Text) + (Val(lst132m.Text) / 60)
		Else
			Beep()
			Exit Sub
		End If
		
		'JOWISZ----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst133s.Text <> "" And lst133m.Text <> "" And lst133z.Text <> "" Then
			
			For g = 1 To 12
				' Jupiter goes into slot 7 because slot 6 is Chiron's; da and Deklar.s indices
				' follow slots, not the order of the form.
				If Mid(zzod, g, 1) = lst133z.Text Then da(7) = 30 * (g - 1) : Exit For
			Next 
			
			Deklar.s(7) = da(7) + Val(lst133s.Text) + (Val(lst133m.Text) / 60)
		Else
			Beep()
			Exit Sub
		End If
		
		'SATURN----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst134s.Text <> "" And lst134m.Text <> "" And lst134z.Text <> "" Then
			
			For h = 1 To 12
				If Mid(zzod, h, 1) = lst134z.Text Then da(8) = 30 * (h - 1) : Exit For
			Next 
			
			Deklar.s(8) = da(8) + Val(lst134s.Text) + (Val(lst134m.Text) / 60)
		Else
			Beep()
			Exit Sub
		End If
		
		'URAN----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst135s.Text <> "" And lst135m.Text <> "" And lst135z.Text <> "" Then
			
			For i = 1 To 12
				If Mid(zzod, i, 1) = lst135z.Text Then da(9) = 30 * (i - 1) : Exit For
			Next 
			
			' Only a ticked body overwrites its slot; an unticked one keeps the 1000 set above.
			' With incomplete fields, the ElseIf exits only when the body is ticked, otherwise the
			' body is skipped quietly.
			If lblPlaneta9.Checked = True Then Deklar.s(9) = da(9) + Val(lst135s.Text) + (Val(lst135m.Text) / 60)
		ElseIf lblPlaneta9.Checked = True Then
			Beep()
			Exit Sub
		End If
		
		'NEPTUN----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst136s.Text <> "" And lst136m.Text <> "" And lst136z.Text <> "" Then
			
			For j = 1 To 12
				If Mid(zzod, j, 1) = lst136z.Text Then da(10) = 30 * (j - 1) : Exit For
			Next 
			
			If lblPlaneta10.Checked = True Then Deklar.s(10) = da(10) + Val(lst136s.Text) + (Val(lst136m.Text) / 60)
		ElseIf lblPlaneta10.Checked = True Then
			Beep()
			Exit Sub
		End If
		
		'PLUTON----------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst137s.Text <> "" And lst137m.Text <> "" And lst137z.Text <> "" Then
			
			For k = 1 To 12
				If Mid(zzod, k, 1) = lst137z.Text Then da(11) = 30 * (k - 1) : Exit For
			Next 
			
			If lblPlaneta11.Checked = True Then Deklar.s(11) = da(11) + Val(lst137s.Text) + (Val(lst137m.Text) / 60)
		ElseIf lblPlaneta11.Checked = True Then
			Beep()
			Exit Sub
		End If
		
		'CHIRON---------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst171s.Text <> "" And lst171m.Text <> "" And lst171z.Text <> "" Then
			
			For l = 1 To 12
				' Chiron uses slot 6 even though it is read after Pluto.
				If Mid(zzod, l, 1) = lst171z.Text Then da(6) = 30 * (l - 1) : Exit For
			Next 
			If lblPlaneta6.Checked = True Then Deklar.s(6) = da(6) + Val(lst171s.Text) + (Val(lst171m.Text) / 60)
		ElseIf lblPlaneta6.Checked = True Then
			Beep()
			Exit Sub
		End If
		
		'BIAŁY KSIĘŻYC------------------------------------------------------------
		'ANALIZA DANYCH
		If lst172s.Text <> "" And lst172m.Text <> "" And lst172z.Text <> "" Then
			
			For m = 1 To 12
				If Mid(zzod, m, 1) = lst172z.Text Then da(12) = 30 * (m - 1) : Exit For
			Next 
			
			If lblPlaneta12.Checked = True Then Deklar.s(12) = da(12) + Val(lst172s.Text) + (Val(lst172m.Text) / 60)
		ElseIf lblPlaneta12.Checked = True Then
			Beep()
			Exit Sub
		End If
		
		'DOMY---------------------------------------------------------------------------
		'ANALIZA DANYCH
		If lst1s.Text <> "" And lst2s.Text <> "" And lst3s.Text <> "" And lst4s.Text <> "" And lst5s.Text <> "" And lst6s.Text <> "" And chkDomy.Checked Then bezdom = "n" Else bezdom = "t"
		
		'DOM 1------------------------------------------------------
		'ANALIZA DANYCH
		If lst1s.Text <> "" And lst1m.Text <> "" And lst1z.Text <> "" And chkDomy.Checked Then
			
			' With bezdom "n", any house whose sign, degree or minute is missing, including houses
			' 7 to 12, which the test above does not check, beeps and exits. With chkDomy
			' unticked, every block falls to Else and Deklar.x keeps its earlier values.
			For n = 1 To 12
				If Mid(zzod, n, 1) = lst1z.Text Then de(1) = 30 * (n - 1) : Exit For
			Next 
			
			Deklar.x(1) = de(1) + Val(lst1s.Text) + (Val(lst1m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		
		'DOM 2--------------------------------------------------------
		'ANALIZA DANYCH
		If lst2s.Text <> "" And lst2m.Text <> "" And lst2z.Text <> "" And chkDomy.Checked Then
			
			' Same conversion as house 1: 30 degrees per sign position plus degrees and minutes.
			For o = 1 To 12
				If Mid(zzod, o, 1) = lst2z.Text Then de(2) = 30 * (o - 1) : Exit For
			Next 
			
			Deklar.x(2) = de(2) + Val(lst2s.Text) + (Val(lst2m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM3-----------------------------------------------------
		'ANALIZA DANYCH
		If lst3s.Text <> "" And lst3m.Text <> "" And lst3z.Text <> "" And chkDomy.Checked Then
			
			' Same pattern; de keeps only this pass's sign start values.
			For p = 1 To 12
				If Mid(zzod, p, 1) = lst3z.Text Then de(3) = 30 * (p - 1) : Exit For
			Next 
			
			Deklar.x(3) = de(3) + Val(lst3s.Text) + (Val(lst3m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		
		'DOM4---------------------------------------------------
		'ANALIZA DANYCH
		If lst4s.Text <> "" And lst4m.Text <> "" And lst4z.Text <> "" And chkDomy.Checked Then
			
			For q = 1 To 12
				If Mid(zzod, q, 1) = lst4z.Text Then de(4) = 30 * (q - 1) : Exit For
			Next 
			
			Deklar.x(4) = de(4) + Val(lst4s.Text) + (Val(lst4m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM5------------------------------------------------------
		'ANALIZA DANYCH
		If lst5s.Text <> "" And lst5m.Text <> "" And lst5z.Text <> "" And chkDomy.Checked Then
			
			' The counter s is a local Byte, separate from Deklar.s.
			For s = 1 To 12
				If Mid(zzod, s, 1) = lst5z.Text Then de(5) = 30 * (s - 1) : Exit For
			Next 
			
			Deklar.x(5) = de(5) + Val(lst5s.Text) + (Val(lst5m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM6---------------------------------------------------------
		'ANALIZA DANYCH
		If lst6s.Text <> "" And lst6m.Text <> "" And lst6z.Text <> "" And chkDomy.Checked Then
			
			For t = 1 To 12
				If Mid(zzod, t, 1) = lst6z.Text Then de(6) = 30 * (t - 1) : Exit For
			Next 
			
			Deklar.x(6) = de(6) + Val(lst6s.Text) + (Val(lst6m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM7-------------------------------------------------------
		'ANALIZA DANYCH
		If lst7s.Text <> "" And lst7m.Text <> "" And lst7z.Text <> "" And chkDomy.Checked Then
			
			For u = 1 To 12
				If Mid(zzod, u, 1) = lst7z.Text Then de(7) = 30 * (u - 1) : Exit For
			Next 
			
			Deklar.x(7) = de(7) + Val(lst7s.Text) + (Val(lst7m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM8----------------------------------------------------
		'ANALIZA DANYCH
		If lst8s.Text <> "" And lst8m.Text <> "" And lst8z.Text <> "" And chkDomy.Checked Then
			
			For v = 1 To 12
				If Mid(zzod, v, 1) = lst8z.Text Then de(8) = 30 * (v - 1) : Exit For
			Next 
			
			Deklar.x(8) = de(8) + Val(lst8s.Text) + (Val(lst8m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM9-----------------------------------------------------
		'ANALIZA DANYCH
		If lst9s.Text <> "" And lst9m.Text <> "" And lst9z.Text <> "" And chkDomy.Checked Then
			
			For w = 1 To 12
				If Mid(zzod, w, 1) = lst9z.Text Then de(9) = 30 * (w - 1) : Exit For
			Next 
			
			Deklar.x(9) = de(9) + Val(lst9s.Text) + (Val(lst9m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM10-----------------------------------------------------
		'ANALIZA DANYCH
		If lst10s.Text <> "" And lst10m.Text <> "" And lst10z.Text <> "" And chkDomy.Checked Then
			
			' The counter x is a local Byte, separate from Deklar.x.
			For x = 1 To 12
				If Mid(zzod, x, 1) = lst10z.Text Then de(10) = 30 * (x - 1) : Exit For
			Next 
			
			Deklar.x(10) = de(10) + Val(lst10s.Text) + (Val(lst10m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM11-----------------------------------------------------
		'ANALIZA DANYCH
		If lst11s.Text <> "" And lst11m.Text <> "" And lst11z.Text <> "" And chkDomy.Checked Then
			
			For y = 1 To 12
				If Mid(zzod, y, 1) = lst11z.Text Then de(11) = 30 * (y - 1) : Exit For
			Next 
			
			Deklar.x(11) = de(11) + Val(lst11s.Text) + (Val(lst11m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		'DOM12------------------------------------------------------
		'ANALIZA DANYCH
		If lst12s.Text <> "" And lst12m.Text <> "" And lst12z.Text <> "" And chkDomy.Checked Then
			
			' Last house; it runs before the cusps are normalised.
			For z = 1 To 12
				If Mid(zzod, z, 1) = lst12z.Text Then de(12) = 30 * (z - 1) : Exit For
			Next 
			
			Deklar.x(12) = de(12) + Val(lst12s.Text) + (Val(lst12m.Text) / 60)
		Else
			If bezdom <> "t" Then
				Beep()
				Exit Sub
			End If
		End If
		
		' Int rounds down, so every cusp lands in [0, 360). For example, 375 becomes 15 and -10
		' becomes 350.
		For aa = 1 To 12
			Deklar.x(aa) = Deklar.x(aa) - 360 * Int(Deklar.x(aa) / 360)
		Next 
		
		' Slots 13 and 14 take the cusps of houses 1 and 10, or 0 when houses were not given.
		If bezdom = "n" Then
			Deklar.s(13) = Deklar.x(1)
			Deklar.s(14) = Deklar.x(10)
		Else
			Deklar.s(13) = 0
			Deklar.s(14) = 0
		End If
		
		' A projected chart has no motion: no planet keeps the R or S (ka) of the chart before.
		For aa = 1 To 18 : ka(aa) = 0 : Next
		' The mode globals are set only after every check has passed, so an aborted click leaves
		' the previous mode in place.
		AktForm = 1
		typ = 1
		nieradix = "Projekt"
		lw = "%"
		' Both forms are hidden before wpiszTytuł runs and shown again afterwards, with
		' frmAstrolog shown after frm1.
		Me.Hide()
		frmAstrolog.Hide()
		wloz = True
		
		' Runs only after every shared value above is in place for this chart.
		wpiszTytuł()
		
		frm1.Show()
		frmAstrolog.Show()
	End Sub
End Class
