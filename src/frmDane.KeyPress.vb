' Keystroke, focus and value handlers for a data-entry form that takes text fields, a date, a
' place with geographic coordinates, and options for a harmonic diagram. Each KeyPress handler
' copies the key into KeyAscii and sets it to 0 to reject the key. When KeyAscii is 0 it marks the
' event handled, so the key never reaches the box. Enter usually moves focus to the next field.
' The Leave handlers share state: txtPanstwo_Leave sets mpol, txtMiasto_Leave sets okinfo, and
' txtNS_Leave reads both to work out coordinates and the time zone. blokMsgBox stops prompts from
' repeating and is cleared on entering some boxes.
Option Strict Off
Option Explicit On

Partial Class frmDane
	Inherits System.Windows.Forms.Form
	
	
	Private Sub txtImie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImie.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		' Enter (13) never goes into the box; it only moves focus on to txtNazwisko.
		If KeyAscii = 13 Then
			e.Handled = True
			txtNazwisko.Focus()
			Exit Sub
		ElseIf Len(txtImie.Text) = 26 And Not KeyAscii = 8 Then 
			MsgBox("Imię nie może składać się z więcej jak 25 liter.", vbExclamation + vbOKOnly, "Długość wprowadzanego imienia")
			KeyAscii = 0
		End If
		
		' Writing KeyAscii back is how a rejection takes effect: a 0 here plus Handled below
		' swallows the key.
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
	Private Sub txtMiasto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiasto.Enter
		' Clearing blokMsgBox when the box is entered lets txtMiasto_Leave show its coordinate
		' prompt again.
		blokMsgBox = False
	End Sub
	Private Sub txtMiasto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			' With an empty city, Enter is not marked handled and focus stays put, so the user
			' cannot move on.
			If txtMiasto.Text = vbNullString Then
				txtMiasto.Focus()
			Else
				' mpol comes from txtPanstwo_Leave: for "p" the country box is skipped and focus
				' jumps to longitude degrees.
				If mpol = "p" Then 
					e.Handled = True
					txtDlugStopien.Focus()
				Else
					e.Handled = True
					txtPanstwo.Focus()
				End If
			End If
			Exit Sub
		Else
			If spb = 1 Then 
				MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", vbExclamation + vbOKOnly, "Spis bieżący danych horoskopowych")
				Exit Sub
			End If
			' A read-only city box redirects the user to cmdNoweMiasto instead of accepting
			' typing.
			If txtMiasto.ReadOnly = True Then 
				MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowe miasto""", vbExclamation + vbOKOnly, "Wprowadzanie nowej miejscowości")
				cmdNoweMiasto.Focus()
			ElseIf Len(txtMiasto.Text) = 25 And Not KeyAscii = 8 Then 
				MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", vbExclamation + vbOKOnly, "Długość wprowadzanej miejscowości")
				KeyAscii = 0
			End If
		End If
		e.KeyChar = Chr(KeyAscii)
		' Every accepted or rejected non-Enter key sets nom to 1, and Data_ValueChanged checks nom
		' later.
		nom = 1
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub txtNazwisko_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNazwisko.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			e.Handled = True
			txtPlec.Focus()
			Exit Sub
		ElseIf Len(txtNazwisko.Text) = 26 And Not KeyAscii = 8 Then 
			MsgBox("Nazwisko nie może składać się z więcej jak 25 liter.", vbExclamation + vbOKOnly, "Długość wprowadzanego nazwiska")
			KeyAscii = 0
		End If
		
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
	Private Sub txtNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			' Enter is always swallowed, but focus moves to txtStrefa only when the box holds
			' exactly "N" or "S".
			If txtNS.Text = "N" Or txtNS.Text = "S" Then txtStrefa.Focus()
		ElseIf UCase(Chr(KeyAscii)) <> "N" And UCase(Chr(KeyAscii)) <> "S" And KeyAscii <> 8 Then 
			MsgBox("Można wprowadzić jedynie literę N lub S", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
			KeyAscii = 0
		End If
		' Accepted letters are stored upper-cased, so "n" becomes "N" and the exact tests in
		' txtNS_Leave match.
		e.KeyChar = UCase(Chr(KeyAscii))
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
	Private Sub txtPanstwo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPanstwo.Enter
		blokMsgBox = False
	End Sub

	Private Sub txtPanstwo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			txtDlugStopien.Focus()
		ElseIf Len(txtPanstwo.Text) = 25 And Not KeyAscii = 8 Then 
			MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", vbExclamation + vbOKOnly, "Długość wprowadzanego państwa")
			KeyAscii = 0
			' Refocusing keeps the user in the country box after the length message.
			txtPanstwo.Focus()
		End If

		e.KeyChar = Chr(KeyAscii)
		' Typing in the country box sets nom to 1, the same as the city box does.
		nom = 1
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub txtPlec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlec.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			Data.Focus()
		ElseIf LCase(Chr(KeyAscii)) = "m" Or LCase(Chr(KeyAscii)) = "k" Then 
			Data.Focus()
		ElseIf KeyAscii <> 8 Then 
			MsgBox("W polu tekstowym płci można wpisać jedynie litery k lub m oraz użyć klawisze Tab lub Enter.", vbExclamation + vbOKOnly, "Użycie znaków w formularzu wprowadzania danych")
			KeyAscii = 0
		End If
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
	Private Sub txtSzerStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			' Enter with an empty box shows a message and keeps focus here. With a value, Enter
			' moves on to the latitude minutes.
			If txtSzerStopien.Text = vbNullString Then
				MsgBox("Uzupełnij współrzędne geograficzne", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
				txtSzerStopien.Focus()
			Else
				txtSzerMinuty.Focus()
			End If
		ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
			KeyAscii = 0
		ElseIf Len(txtSzerStopien.Text) = 2 And Not KeyAscii = 8 Then 
			KeyAscii = 0
		End If
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub txtSzerMinuty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Enter
		blokMsgBox = False
	End Sub
	Private Sub txtSzerMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			If txtSzerMinuty.Text = vbNullString Then
				MsgBox("Uzupełnij współrzędne geograficzne", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
				txtSzerMinuty.Focus()
			ElseIf mpol = "p" Then 
				txtStrefa.Focus()
			Else
				txtNS.Focus()
			End If
		ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
			KeyAscii = 0
		ElseIf Len(txtSzerMinuty.Text) = 2 And Not KeyAscii = 8 Then 
			KeyAscii = 0
		End If
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub txtWE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			' Enter is swallowed but, unlike txtNS, does not move focus. Only W, E and backspace
			' get through.
			KeyAscii = 0
		ElseIf UCase(Chr(KeyAscii)) <> "W" And UCase(Chr(KeyAscii)) <> "E" And KeyAscii <> 8 Then 
			MsgBox("Można wprowadzić jedynie literę E lub W", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
			KeyAscii = 0
		End If
		e.KeyChar = UCase(Chr(KeyAscii))
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub txtDlugMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			If txtDlugMinuty.Text = vbNullString Then
				MsgBox("Uzupełnij współrzędne geograficzne", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
				txtDlugMinuty.Focus()
			ElseIf optPolskie.Checked = True Then 
				txtSzerStopien.Focus()
			Else
				txtWE.Focus()
			End If
		ElseIf KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
			KeyAscii = 0
		ElseIf Len(txtDlugMinuty.Text) = 2 And Not KeyAscii = 8 Then 
			KeyAscii = 0
		End If
		
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		' znakczas is set to "key" on every key press in the date control.
		znakczas = "key"
		If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then 
			MsgBox("Wprowadzono znak, nie będący cyfrą", vbExclamation + vbOKOnly, "Wprowadzanie daty w formularzu danych")
			KeyAscii = 0
		ElseIf KeyAscii = 13 Or (Data.Text = "" And Not KeyAscii = 8) Then
			If KeyAscii = 13 Then
				KeyAscii = 0
			End If
			Czas.Focus()
		End If
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub

	Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
		' d, m and y are stored here and kept up to date in Data_ValueChanged. The day/month step
		' tests there compare against them.
		y = Data.Value.Year
		m = Data.Value.Month
		d = Data.Value.Day
	End Sub

	Private Sub Data_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.ValueChanged
		
		If kal = True And blokDataJul = False Then
			' When nom is 2, or ojciec is set to something other than "dane", only y and
			' DzienTygodnia are updated, with no stepping or date check.
			If nom = 2 Or (Not ojciec = "dane" And Not ojciec = "") Then 
				y = Data.Value.Year
				DzienTygodnia.Value = Data.Value
				Exit Sub
			End If
			If nom = 0 Then nom = 1
			' A step up by one day also counts the wrap to day 1. The threshold uses CInt(True) =
			' -1. For m = 2 it is 30 - 3 = 27, so d >= 28 qualifies. For m = 4 it is 29, so d = 30
			' qualifies. For other months it is 30, so d = 31 qualifies.
			If Data.Value.Day = d + 1 Or (Data.Value.Day = 1 And d > 30 + 3 * CInt(m = 2) + CInt(m = 4 Or m = 6 Or m = 9 Or m = 11)) Then 
				dataznak = "d"
				znakczas = "góra"
				następny()
			ElseIf Data.Value.Month = m + 1 Or (Data.Value.Month = 1 And m = 12) Then
				dataznak = "m"
				znakczas = "góra"
				następny()
			ElseIf Data.Value.Day = d - 1 Or (Data.Value.Day > 30 + 3 * CInt(m = 2) + CInt(m = 4 Or m = 6 Or m = 9 Or m = 11) And d = 1) Then 
				dataznak = "d"
				znakczas = "dół"
				poprzedni()
			ElseIf Data.Value.Month = m - 1 Or (Data.Value.Month = 12 And m = 1) Then 
				dataznak = "m"
				znakczas = "dół"
				poprzedni()
			End If
			' d, m and y are refreshed only after the comparisons, so the next change is measured
			' from this value.
			d = Data.Value.Day
			m = Data.Value.Month
			y = Data.Value.Year
			
			DzienTygodnia.Value = Data.Value
			zmiana = "n"
			If nom = 1 Then
				' sc is copied into sctab before sprawdzDate runs. This only happens when nom is
				' 1.
				sctab = sc
				sprawdzDate()
			End If
		End If
	End Sub
	
	Private Sub txtNS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNS.Leave
		' The hemisphere box is where coordinate entry is finished for places with mpol "z".
		' blokMsgBox keeps the checks from firing again while focus is being moved.
		If (txtNS.Text = "N" Or txtNS.Text = "S") And blokMsgBox = False And mpol = "z" Then 
			If txtDlugStopien.Text = vbNullString Or txtDlugMinuty.Text = vbNullString Or txtWE.Text = vbNullString Or txtSzerStopien.Text = vbNullString Or txtSzerMinuty.Text = vbNullString Or txtNS.Text = vbNullString Then 
				MsgBox("Uzupełnij współrzędne geograficzne", vbExclamation + vbOKOnly, "Wprowadzanie współrzędnych geograficznych")
				blokMsgBox = True
				' Focus goes to the first empty field in a fixed order: longitude degrees,
				' longitude minutes, E/W, latitude degrees, latitude minutes, hemisphere.
				If txtDlugStopien.Text = vbNullString Then
					txtDlugStopien.Focus()
				ElseIf txtDlugMinuty.Text = vbNullString Then 
					txtDlugMinuty.Focus()
				ElseIf txtWE.Text = vbNullString Then 
					txtWE.Focus()
				ElseIf txtSzerStopien.Text = vbNullString Then 
					txtSzerStopien.Focus()
				ElseIf txtSzerMinuty.Text = vbNullString Then 
					txtSzerMinuty.Focus()
				ElseIf txtNS.Text = vbNullString Then 
					txtNS.Focus()
				End If
				Exit Sub
			End If

			' With chkGMT checked, the zone is set to "0" at once and the coordinate and table
			' work below is skipped.
			If chkGMT.Checked = True Then
				txtStrefa.Focus()
				sc = "0"
				txtStrefa.Text = sc
				zmiana = "n"
				Exit Sub
			End If

			' Degrees and minutes become decimal degrees, for example 52 and 30 give 52.5. W makes
			' lm negative and S makes bm negative.
			bm = Val(txtSzerStopien.Text) + Val(txtSzerMinuty.Text) / 60
			lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
			If txtWE.Text = "W" Then lm = -lm
			If txtNS.Text = "S" Then bm = -bm

			' okinfo is 2 only after the manual-entry choice in txtMiasto_Leave. It is reset to 0
			' at the end, so this block runs once per such choice.
			If okinfo = 2 Then 
				ZnajdzTetke()
				zmiana = "n"
				' When ZnajdzTetke leaves Akcept False, focus goes back to longitude degrees and
				' no zone is set.
				If Akcept = False Then
					
					blokMsgBox = True
					txtDlugStopien.Focus()
					Exit Sub
				End If

				txtStrefa.ReadOnly = True
				tetkamiast = tetka
				txtTablica.Text = Trim(tetka)
				TabeleStref()

				If tetetka = "t" Then 
					result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbNewLine & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", vbYesNo + vbQuestion, "Określanie strefy czasowej")
					If result = vbYes Then
						' Int floors, so adding 0.5 rounds lm/15 to the nearest whole number. For
						' lm = 21.0: 1.4 + 0.5 gives 1. For lm = -8: -0.033 floors to -1. For lm =
						' -7.5 the result is exactly 0.
						sc = Int(lm / 15 + 0.5).ToString
						tetetka = "t"
					Else
						sc = "0"
						tetetka = "n"
					End If
					zmiana = "0"
				End If

				txtStrefa.Text = sc
				OkreslCzasStrefowy()
				strefazap = sc
				okinfo = 0
				
				cmdWykreslHoroskop.Focus()
			End If
		End If
	End Sub
	
	Private Sub txtPanstwo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPanstwo.Leave
		If txtPanstwo.Text <> vbNullString Then 
			' When nowemiasto is True, the country is forced to "Polska" after a message, so mpol
			' below becomes "p".
			If nowemiasto = True Then 
				MsgBox("W wersji Demo można dopisywać jedynie miasta polskie", vbExclamation + vbOKOnly, "Wprowadzanie danych horoskopowych")
				txtPanstwo.Text = "Polska"
			End If

			ptw = Trim(txtPanstwo.Text)
			' The comparison is exact and case-sensitive on the trimmed text. Any other non-empty
			' value gives "z".
			If ptw = "Polska" Then 
				mpol = "p"
			Else
				mpol = "z"
			End If
		Else
			' An empty country is only refused when a city has been typed. Focus is then sent back
			' to the country box.
			If txtMiasto.Text <> "" Then
				MsgBox("Wprowadż nazwę państwa", vbExclamation + vbOKOnly, "Wprowadzanie danych horoskopowych")
				txtPanstwo.Focus()
				Exit Sub
			End If
		End If
	End Sub

	Private Sub txtMiasto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiasto.Leave

		' The prompt appears only for a named city whose four degree and minute boxes are all
		' empty. Setting blokMsgBox first keeps it from repeating when focus moves.
		If blokMsgBox = False And txtMiasto.Text <> vbNullString And txtDlugStopien.Text = vbNullString And txtDlugMinuty.Text = vbNullString And txtSzerStopien.Text = vbNullString And txtSzerMinuty.Text = vbNullString Then 
			blokMsgBox = True
			mt = Trim(txtMiasto.Text)
			
			If optPolskie.Checked = True Then 
				result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" & vbNewLine + vbNewLine & "Alternatywnie możesz sam wprowadzić współrzędne geograficzne nowej miejscowości nie korzystając ze spisu", vbYesNo + vbQuestion, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI")
				If result = vbYes Then
					
					' okinfo 1 means coordinates will come from a nearby place chosen in a list.
					' okinfo 2 means manual entry, which txtNS_Leave later completes.
					okinfo = 1
					cboMiasta.Focus()
				Else
					
					okinfo = 2
				End If
			Else
				result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" & vbNewLine + vbNewLine & "Alternatywnie możesz wybrać państwo z rozwijalnej listy państw, a następnie wprowadzić współrzędne geograficzne nowej miejscowości", vbYesNo + vbQuestion, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI")
				If result = vbYes Then
					
					okinfo = 1
					cboTowns.Focus()
				Else
					
					okinfo = 2
					' Manual entry outside the optPolskie case brings cboPanstwo forward so a
					' country can be picked first.
					cboPanstwo.BringToFront()
					cboPanstwo.Focus()
				End If
			End If
		End If

	End Sub
	
	Private Sub cmdDiagramHarm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDiagramHarm.Click
		Dim a As Byte
		' All ten listed fields must be non-empty before anything else runs. Otherwise only a
		' message is shown.
		If cboDomy.Text = "" Or txtStrefa.Text = "" Or txtMiasto.Text = "" Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then 
			MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", vbExclamation + vbOKOnly, "Wprowadzanie danych horoskopowych z formularza danych")
		Else
			wprowadzA()
			Me.Hide()
			
			odkryj = "diagram"


			
			konty = 0

			lw = "h"
			hw = "0"

			' Indices 1 to 18 of sA and 1 to 12 of xA are overwritten from their harmonic copies
			' before any diagram form opens.
			For a = 1 To 18
				sA(a) = sAhar(a)
			Next a
			For a = 1 To 12
				xA(a) = xAhar(a)
			Next a
			
			tabele = 1
			frmAstrolog.menuHarmon.Hide()
			frmAstrolog.Hide()
			
			' "harmontra" and names starting with "harmondyr" (the first nine characters) open
			' their own forms. Every other value sets wloz, writes the title, and shows frm1.
			If horoskop = "harmontra" Then
				frmMiastaDMR.Show()
			ElseIf Mid(horoskop, 1, 9) = "harmondyr" Then 
				My.Forms.frmDMRP.Show()
			Else
				wloz = True
				wpiszTytuł()
				frm1.Show()
			End If
			' frmAstrolog is hidden while the target form is opened and then shown again, with
			' menuHarmon left hidden.
			frmAstrolog.Show()

		End If
	End Sub
	
	Private Sub lblMinuty_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMinuty.ValueChanged
		' CByte raises an overflow error if the control's value falls outside 0 to 255.
		orb2 = CByte(lblMinuty.Value)
	End Sub
	
	Private Sub lblStopnie_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStopnie.ValueChanged
		orb1 = CByte(lblStopnie.Value)
	End Sub
	
	Private Sub optAsc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAsc.CheckedChanged
		' Each house option sets the same pair, bezdomh and sdh, in both CheckedChanged and Click.
		' Either event leaves them matching the selected option.
		If optAsc.Checked = True Then
			bezdomh = "a"
			sdh = "Domy równe od Asc"
		End If
	End Sub

	Private Sub optAsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAsc.Click
		bezdomh = "a"
		sdh = "Domy równe od Asc"
	End Sub
	
	Private Sub optMC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMC.CheckedChanged
		If optMC.Checked = True Then
			bezdomh = "m"
			sdh = "Domy równe od MC"
		End If
	End Sub

	Private Sub optMC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMC.Click
		bezdomh = "m"
		sdh = "Domy równe od MC"
	End Sub

	Private Sub optBez_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBez.CheckedChanged
		If optBez.Checked = True Then
			bezdomh = "h"
			sdh = "Bez domów"
		End If
	End Sub

	Private Sub optBez_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBez.Click
		bezdomh = "h"
		sdh = "Bez domów"
	End Sub
	
	Private Sub optPrzez_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPrzez.Click
		' This mode disables the diagram button and the range frame and enables the house frame.
		' txtHarmon2 shows har as "1/" plus har, for example "1/5" for har = 5.
		fraDomy.Enabled = True
		fraZakres.Enabled = False
		cmdDiagramHarm.Enabled = False
		txtHarmon2.Text = "1/" & Trim(har.ToString)
		txtHarmon2.Visible = True
		txtHarmon1.Visible = False
		razy = "n"
	End Sub

	Private Sub optRazy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRazy.Click
		' This reverses optPrzez: the diagram button and range frame are enabled, the house frame
		' is disabled, and txtHarmon1 takes the value of har.
		fraDomy.Enabled = False
		fraZakres.Enabled = True
		cmdDiagramHarm.Enabled = True
		txtHarmon2.Visible = False
		txtHarmon1.Value = har
		txtHarmon1.Visible = True
		razy = "t"
	End Sub
	
End Class
