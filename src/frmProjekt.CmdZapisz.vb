' Lets the user add and delete fixed-length records in the Projekt.txt file under the startup
' folder's osoby directory, and loads the people and project lists into their combos the first
' time each dropdown opens. Each record is 182 bytes and is identified by a key made of the
' trimmed name, date, time with seconds, and place, joined with no separators. Saving rejects a
' key that already exists and appends the new record at the end of the file. Deleting copies every
' non-matching record into Projekt_tmp.txt, then swaps that file in. Both operations share the
' file number projektNum, closing and reopening it each time.
Option Strict Off
Option Explicit On

Partial Friend Class frmProjekt
	Inherits System.Windows.Forms.Form
	
	'OSOBY
    Private Sub cboOsoby_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOsoby.DropDown


        'wczytywanie spisu osób
        '======================
        spis2 = "osoby"
        ' Reloads the people list only when bazaWczyt(5) differs from bazka or is still 0; bazka
        ' is then stored there, so later dropdowns skip the reload until bazka changes.
        If bazaWczyt(5) <> bazka Or bazaWczyt(5) = 0 Then
            ' osobyWczyt stays 2 and matka is "projekt" while the list loads; osobyWczyt returns
            ' to 1 before OkreślZmianę runs.
            osobyWczyt = 2
            matka = "projekt"
            WczytSpisOsob()
            osobyWczyt = 1
            OkreślZmianę()
            bazaWczyt(5) = bazka
        End If


    End Sub


	
	''' <summary>
	''' Loads the project list on the first open only: projektWczyt is 0 during WczytSpisProjekt and
	''' 1 afterwards, so later opens skip the load until cmdUsun_Click resets the flag after a
	''' deletion.
	''' </summary>
	Private Sub cboProjekt_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProjekt.DropDown
		
		
		'wczytywanie spisu projektu
		'==========================
		If projektWczyt = 0 Then
            projektWczyt = 0
            WczytSpisProjekt()
            projektWczyt = 1
        End If

	End Sub


	''' <summary>
	''' Removes every record whose key matches the form fields by rewriting Projekt.txt: the
	''' remaining records are copied in order into Projekt_tmp.txt, which then replaces the
	''' original.
	''' </summary>
	Private Sub cmdUsun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUsun.Click


		'usunięcie danych z pliku projektowanego
		'=======================================
		i = MsgBox("Czy usunąć z bazy projektowej dane: " & Trim(txtImieNazwisko.Text) & " " & Trim(txtDzien.Text) & "." & Trim(txtMiesiac.Text) & "." & Trim(txtRok.Text) & " " & Trim(txtGodzina.Text) & ":" & Trim(txtMinuty.Text) & " " & Trim(txtMiejscowosc.Text) & " ?  ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "USUNIĘCIE DANYCH Z PROJEKTOWEJ")
        If i = MsgBoxResult.Yes Then
            ' An already open projektNum is closed so it can be reopened fresh; otherwise a free
            ' file number is taken for it.
            If projektNum > 0 Then
                FileClose(projektNum)
            Else
                projektNum = FreeFile
            End If
            FileOpen(projektNum, Application.StartupPath & "\osoby\Projekt.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 182)
            ' The record count is the file length divided by the 182-byte record size; for
            ' example, a 546-byte file holds 3 records.
            OstatniRecord = FileLen(Application.StartupPath & "\osoby\Projekt.txt") / 182
            Dim obj As ProjektInfo
            Dim nr As Integer = FreeFile
            FileOpen(nr, Application.StartupPath & "\osoby\Projekt_tmp.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 182)
            ' k walks the source records and k1 is the next slot to write in the temporary file.
            k = 1
            k1 = 1
            ' wyraz2 is the match key, using trimmed name, date, time including seconds, and
            ' place; wyraz holds the same data formatted for the final message.
            wyraz2 = Trim(txtImieNazwisko.Text) & Trim(txtDzien.Text) & Trim(txtMiesiac.Text) & Trim(txtRok.Text) & Trim(txtGodzina.Text) & Trim(txtMinuty.Text) & Trim(txtSekundy.Text) & Trim(txtMiejscowosc.Text)
            wyraz = Trim(txtImieNazwisko.Text) & " " & Trim(txtDzien.Text) & "." & Trim(txtMiesiac.Text) & "." & Trim(txtRok.Text) & " " & Trim(txtGodzina.Text) & ":" & Trim(txtMinuty.Text) & ":" & Trim(txtSekundy.Text) & " " & Trim(txtMiejscowosc.Text)
            Do While k <= OstatniRecord
                FileGet(projektNum, objPro, k)
                Projekt = CType(objPro, ProjektInfo)
                wyraz1 = Trim(Projekt.imienazwisko) & Trim(Projekt.dzien) & Trim(Projekt.miesiac) & Trim(Projekt.rok) & Trim(Projekt.godzina) & Trim(Projekt.minuty) & Trim(Projekt.sekundy) & Trim(Projekt.miejscowosc)
                ' Non-matching records are copied field by field into obj and appended; matching
                ' ones are skipped, so every duplicate of the key is removed.
                If wyraz2 <> wyraz1 Then
                    obj.imienazwisko = Projekt.imienazwisko
                    obj.dzien = Projekt.dzien
                    obj.miesiac = Projekt.miesiac
                    obj.rok = Projekt.rok
                    obj.godzina = Projekt.godzina
                    obj.minuty = Projekt.minuty
                    obj.sekundy = Projekt.sekundy
                    obj.miejscowosc = Projekt.miejscowosc
                    obj.planeta1 = Projekt.planeta1
                    obj.planeta2 = Projekt.planeta2
                    obj.planeta3 = Projekt.planeta3
                    obj.planeta4 = Projekt.planeta4
                    obj.planeta5 = Projekt.planeta5
                    obj.planeta6 = Projekt.planeta6
                    obj.planeta7 = Projekt.planeta7
                    obj.planeta8 = Projekt.planeta8
                    obj.planeta9 = Projekt.planeta9
                    obj.planeta10 = Projekt.planeta10
                    obj.planeta11 = Projekt.planeta11
                    obj.planeta12 = Projekt.planeta12
                    obj.dom1 = Projekt.dom1
                    obj.dom2 = Projekt.dom2
                    obj.dom3 = Projekt.dom3
                    obj.dom4 = Projekt.dom4
                    obj.dom5 = Projekt.dom5
                    obj.dom6 = Projekt.dom6
                    obj.ir = Projekt.ir
                    obj.ip = Projekt.ip
                    FilePut(nr, obj, k1)
                    k1 = k1 + 1
                End If
                k = k + 1
            Loop
            FileClose(nr)
            nr = 0
            ' After the loop k is OstatniRecord+1 and k1 is the copied count plus one, so they are
            ' equal only when nothing matched; for example, 3 records with no match give k=4 and
            ' k1=4, the temporary file is discarded and the original is left as it was.
            If k = k1 Then
                Kill(Application.StartupPath & "\osoby\Projekt_tmp.txt")
                MsgBox("Dane: " & Trim(txtImieNazwisko.Text) & " " & Trim(txtDzien.Text) & "." & Trim(txtMiesiac.Text) & "." & Trim(txtRok.Text) & " " & Trim(txtGodzina.Text) & ":" & Trim(txtMinuty.Text) & " " & Trim(txtMiejscowosc.Text) & " nie są zapisane w bazie projektowanej", MsgBoxStyle.Exclamation, "USUNIĘCIE DANYCH Z BAZY PROJEKTOWANEJ")
            Else
                ' The original must be closed before it can be deleted and the temporary file
                ' renamed onto it; it is then reopened under the same number, the count is
                ' recomputed, the current position is reset to 1 and the combo is rebuilt from the
                ' file.
                FileClose(projektNum)
                Kill(Application.StartupPath & "\osoby\Projekt.txt")
                cboProjekt.Items.Clear()
                Rename(Application.StartupPath & "\osoby\Projekt_tmp.txt", Application.StartupPath & "\osoby\Projekt.txt")
                FileOpen(projektNum, Application.StartupPath & "\osoby\Projekt.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 182)
                OstatniRecord = FileLen(Application.StartupPath & "\osoby\Projekt.txt") / 182
                obecnyRecord = 1
                cboProjekt.Text = "alfabetyczny spis danych projektowanych"
                projektWczyt = 0
                WczytSpisProjekt()
                projektWczyt = 1
                MsgBox("Dane: " & wyraz & " zostały usunięte z bazy projektowanej", MsgBoxStyle.Information, "USUNIĘCIE DANYCH Z BAZY PROJEKTOWANEJ")
            End If
        End If
	End Sub


	''' <summary>
	''' Appends the form's data as a new record unless its key already exists; angle entries become
	''' six-character text fields, and the combo gets an entry ending in the new record number in
	''' brackets.
	''' </summary>
	Private Sub cmdZapisz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZapisz.Click

		
		'dodawanie zapisu do bazy projektowanej
		'======================================

		If Trim(txtImieNazwisko.Text) = "" Then
			MsgBox("Określ horoskop projektowany, wpisując imię i nazwisko / wydarzenie", MsgBoxStyle.Exclamation, "Horoskop projektowany - wprowadzanie danych")
			Exit Sub
		End If
		' The file number is reopened the same way as in cmdUsun_Click.
		If projektNum > 0 Then
			FileClose(projektNum)
		Else
			projektNum = FreeFile
		End If
		FileOpen(projektNum, Application.StartupPath & "\osoby\Projekt.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 182)
        OstatniRecord = FileLen(Application.StartupPath & "\osoby\Projekt.txt") / 182
		k1 = 1
		wyraz2 = Trim(txtImieNazwisko.Text) & Trim(txtDzien.Text) & Trim(txtMiesiac.Text) & Trim(txtRok.Text) & Trim(txtGodzina.Text) & Trim(txtMinuty.Text) & Trim(txtSekundy.Text) & Trim(txtMiejscowosc.Text)
		' Linear scan for the key: k1 advances only on a mismatch, so the loop ends either past
		' the last record or by leaving the method at the first match, before anything is written.
		Do While k1 <= OstatniRecord
			FileGet(projektNum, objPro, k1)
			Projekt = CType(objPro, ProjektInfo)
			wyraz1 = Trim(Projekt.imienazwisko) & Trim(Projekt.dzien) & Trim(Projekt.miesiac) & Trim(Projekt.rok) & Trim(Projekt.godzina) & Trim(Projekt.minuty) & Trim(Projekt.sekundy) & Trim(Projekt.miejscowosc)
			If wyraz2 <> wyraz1 Then
				k1 = k1 + 1
			Else
				MsgBox("Dane " & Trim(txtImieNazwisko.Text) & " " & Trim(txtDzien.Text) & "." & Trim(txtMiesiac.Text) & "." & Trim(txtRok.Text) & " " & Trim(txtGodzina.Text) & ":" & Trim(txtMinuty.Text) & ":" & Trim(txtSekundy.Text) & " " & Trim(txtMiejscowosc.Text) & " są już zapisane w bazie projektowanej", MsgBoxStyle.Exclamation, "ZAPIS DANYCH DO BAZY PROJEKTOWANEJ")
				Exit Sub
			End If
		Loop
		Projekt.imienazwisko = Trim(txtImieNazwisko.Text)
		Projekt.rok = txtRok.Text
		' Date and time parts are cut to at most two characters; the year and place are stored as
		' typed.
		Projekt.miesiac = Microsoft.VisualBasic.Left(txtMiesiac.Text, 2)
		Projekt.dzien = Microsoft.VisualBasic.Left(txtDzien.Text, 2)
		Projekt.godzina = Microsoft.VisualBasic.Left(txtGodzina.Text, 2)
		Projekt.minuty = Microsoft.VisualBasic.Left(txtMinuty.Text, 2)
		Projekt.sekundy = Microsoft.VisualBasic.Left(txtSekundy.Text, 2)
		Projekt.miejscowosc = txtMiejscowosc.Text
		' Each angle is da(n) plus the typed whole part plus minutes divided by 60; for example,
		' da(1)=0 with 15 and 30 gives 15.5. Slot 6 is filled out of order, after slot 11.
		s(1) = da(1) + Val(lst128s.Text) + Val(lst128m.Text) / 60
		s(2) = da(2) + Val(lst129s.Text) + Val(lst129m.Text) / 60
		s(3) = da(3) + Val(lst130s.Text) + Val(lst130m.Text) / 60
		s(4) = da(4) + Val(lst131s.Text) + Val(lst131m.Text) / 60
		s(5) = da(5) + Val(lst132s.Text) + Val(lst132m.Text) / 60
		s(7) = da(7) + Val(lst133s.Text) + Val(lst133m.Text) / 60
		s(8) = da(8) + Val(lst134s.Text) + Val(lst134m.Text) / 60
		' "0" and " 0" mean all twelve points are present; otherwise ir is "1" and ip holds the
		' two-character, right-aligned index of the first unchecked point.
		Projekt.ir = "0"
		Projekt.ip = " 0"
		
		' Checkboxes are tested in the order 9, 10, 11, 6, 12. The first unchecked one sets ip,
		' zeroes its own slot and all later slots in that order, and jumps to formatting, so a
		' checked box after an unchecked one has no effect.
		If lblPlaneta9.Checked = False Then
			Projekt.ir = "1"
			Projekt.ip = " 8"
			s(9) = 0
			s(10) = 0
			s(11) = 0
			s(6) = 0
			s(12) = 0
			GoTo licz
		End If
		s(9) = da(9) + Val(lst135s.Text) + Val(lst135m.Text) / 60
		If lblPlaneta10.Checked = False Then
			Projekt.ir = "1"
			Projekt.ip = " 9"
			s(10) = 0
			s(11) = 0
			s(6) = 0
			s(12) = 0
			GoTo licz
		End If
		s(10) = da(10) + Val(lst136s.Text) + Val(lst136m.Text) / 60
		If lblPlaneta11.Checked = False Then
			Projekt.ir = "1"
			Projekt.ip = "10"
			s(11) = 0
			s(6) = 0
			s(12) = 0
			GoTo licz
		End If
		s(11) = da(11) + Val(lst137s.Text) + Val(lst137m.Text) / 60
		If lblPlaneta6.Checked = False Then
			Projekt.ir = "1"
			Projekt.ip = "11"
			s(6) = 0
			s(12) = 0
			GoTo licz
		End If
		s(6) = da(6) + Val(lst171s.Text) + Val(lst171m.Text) / 60
		' The last box needs no jump because formatting follows directly.
		If lblPlaneta12.Checked = False Then
			Projekt.ir = "1"
			Projekt.ip = "12"
			s(12) = 0
		Else
			s(12) = da(12) + Val(lst172s.Text) + Val(lst172m.Text) / 60
		End If
licz: 
		Dim p As Byte
		For p = 1 To 12
            'zapisanie wartości w templecie
2010:
			x0 = s(p)
            ' Normalizes into 0..360, including negatives: -10 becomes 350 and 370 becomes 10. y0
            ' then becomes the fraction in rounded hundredths of a degree, not arcminutes.
            x0 = x0 - 360.0# * Int(x0 / 360.0#)
            y0 = x0 - Int(x0)
            x0 = Int(x0)
            y0 = Int(100.0# * y0 + 0.5)
            ' A fraction of 0.995 or more rounds to 100, which carries into the whole degree, and
            ' 360 wraps to 0; for example, 359.997 becomes degree 0 with fraction 0.
            If y0 = 100.0# Then y0 = 0.0# : x0 = x0 + 1.0# : If x0 = 360.0# Then x0 = 0.0#
2020:
			' Builds a fixed six-character "DDD.FF" field; Str gives positives a leading space, so
			' 5.5 gives "  5.50", 45.07 gives " 45.07" and 123.5 gives "123.50".
			If x0 < 10.0# Then
				wyraz = " " & Microsoft.VisualBasic.Right(Str(x0), 2) & "."
				If y0 < 10.0# Then wyraz = wyraz & "0" & Microsoft.VisualBasic.Right(Str(y0), 1) Else wyraz = wyraz & Microsoft.VisualBasic.Right(Str(y0), 2)
			Else
				wyraz = Microsoft.VisualBasic.Right(Str(x0), 3) & "."
				If y0 < 10.0# Then wyraz = wyraz & "0" & Microsoft.VisualBasic.Right(Str(y0), 1) Else wyraz = wyraz & Microsoft.VisualBasic.Right(Str(y0), 2)
			End If
			plan(p) = wyraz
		Next p
		' With houses enabled, the six cusps from de(n) and lst1 to lst6 are formatted the same
		' way into plan(13..18); otherwise those fields get six spaces and bezdom is "t".
		If chkDomy.Checked Then
			bezdom = "n"
			x(1) = de(1) + Val(lst1s.Text) + Val(lst1m.Text) / 60
			x(2) = de(2) + Val(lst2s.Text) + Val(lst2m.Text) / 60
			x(3) = de(3) + Val(lst3s.Text) + Val(lst3m.Text) / 60
			x(4) = de(4) + Val(lst4s.Text) + Val(lst4m.Text) / 60
			x(5) = de(5) + Val(lst5s.Text) + Val(lst5m.Text) / 60
			x(6) = de(6) + Val(lst6s.Text) + Val(lst6m.Text) / 60
			For p = 13 To 18
                'zapisanie wartości w templecie
2050:
				x0 = x(p - 12)
                x0 = x0 - 360.0# * Int(x0 / 360.0#)
                y0 = x0 - Int(x0)
                x0 = Int(x0)
                y0 = Int(100.0# * y0 + 0.5)
                If y0 = 100.0# Then y0 = 0.0# : x0 = x0 + 1.0# : If x0 = 360.0# Then x0 = 0.0#
2060:
				If x0 < 10.0# Then
					wyraz = " " & Microsoft.VisualBasic.Right(Str(x0), 2) & "."
					If y0 < 10.0# Then wyraz = wyraz & "0" & Microsoft.VisualBasic.Right(Str(y0), 1) Else wyraz = wyraz & Microsoft.VisualBasic.Right(Str(y0), 2)
				Else
					wyraz = Microsoft.VisualBasic.Right(Str(x0), 3) & "."
					If y0 < 10.0# Then wyraz = wyraz & "0" & Microsoft.VisualBasic.Right(Str(y0), 1) Else wyraz = wyraz & Microsoft.VisualBasic.Right(Str(y0), 2)
				End If
				plan(p) = wyraz
			Next p
			s(13) = x(1)
			' s(13) takes the first cusp and s(14) the fourth plus 180, wrapped into 0..360; for
			' example, 250 gives 430 - 360 = 70.
			s(14) = x(4) + 180.0# - 360.0# * Int((x(4) + 180.0#) / 360.0#)
		Else
			bezdom = "t"
			For p = 13 To 18
				plan(p) = "      "
			Next p
		End If
		' Slot order differs from field order: planeta6 to planeta10 take slots 7 to 11, and
		' planeta11 takes slot 6.
		Projekt.planeta1 = plan(1)
		Projekt.planeta2 = plan(2)
		Projekt.planeta3 = plan(3)
		Projekt.planeta4 = plan(4)
		Projekt.planeta5 = plan(5)
        Projekt.planeta6 = plan(7)
		Projekt.planeta7 = plan(8)
		Projekt.planeta8 = plan(9)
		Projekt.planeta9 = plan(10)
		Projekt.planeta10 = plan(11)
        Projekt.planeta11 = plan(6)
		Projekt.planeta12 = plan(12)
LICZ_GORNY: 
		Projekt.dom1 = plan(13)
		Projekt.dom2 = plan(14)
		Projekt.dom3 = plan(15)
		Projekt.dom4 = plan(16)
		Projekt.dom5 = plan(17)
		Projekt.dom6 = plan(18)
		' Writing at OstatniRecord + 1 appends after the last existing record, and that same
		' number appears in brackets in the combo text.
		FilePut(projektNum, Projekt, OstatniRecord + 1)
		spis1 = Trim(txtImieNazwisko.Text) & " " & Trim(txtDzien.Text) & "." & Trim(txtMiesiac.Text) & "." & Trim(txtRok.Text) & " " & Trim(txtGodzina.Text) & ":" & Trim(txtMinuty.Text) & ":" & Trim(txtSekundy.Text) & " " & Trim(txtMiejscowosc.Text) & "  [" & Trim(CStr(OstatniRecord + 1)) & "]"
		cboProjekt.Items.Add(spis1)
		cboProjekt.Text = spis1
		MsgBox("Dane " & Trim(txtImieNazwisko.Text) & " " & Trim(txtDzien.Text) & "." & Trim(txtMiesiac.Text) & "." & Trim(txtRok.Text) & " " & Trim(txtGodzina.Text) & ":" & Trim(txtMinuty.Text) & ":" & Trim(txtSekundy.Text) & " " & Trim(txtMiejscowosc.Text) & " zostały zapisane w bazie projektowanej", MsgBoxStyle.Information, "ZAPIS DANYCH DO BAZY PROJEKTOWANEJ")

	End Sub


    ''' <summary>
    ''' Clears every entry field and rechecks the five optional point checkboxes, so the next save
    ''' treats all twelve points as present unless the user unchecks some.
    ''' </summary>
    Private Sub cmdNowy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNowy.Click
        'czyszczenie ekranu
        '==================
        txtImieNazwisko.Text = ""
        txtMiejscowosc.Text = ""
        txtDzien.Text = "" : txtMiesiac.Text = "" : txtRok.Text = ""
        txtGodzina.Text = "" : txtMinuty.Text = "" : txtSekundy.Text = ""
        lst128s.Text = "" : lst128m.Text = "" : lst128z.Text = ""
        lst129s.Text = "" : lst129m.Text = "" : lst129z.Text = ""
        lst130s.Text = "" : lst130m.Text = "" : lst130z.Text = ""
        lst131s.Text = "" : lst131m.Text = "" : lst131z.Text = ""
        lst132s.Text = "" : lst132m.Text = "" : lst132z.Text = ""
        lst133s.Text = "" : lst133m.Text = "" : lst133z.Text = ""
        lst134s.Text = "" : lst134m.Text = "" : lst134z.Text = ""
        lblPlaneta9.Checked = True
        lst135s.Text = "" : lst135m.Text = "" : lst135z.Text = ""
        lblPlaneta10.Checked = True
        lst136s.Text = "" : lst136m.Text = "" : lst136z.Text = ""
        lblPlaneta11.Checked = True
        lst137s.Text = "" : lst137m.Text = "" : lst137z.Text = ""
        lblPlaneta6.Checked = True
        lst171s.Text = "" : lst171m.Text = "" : lst171z.Text = ""
        lblPlaneta12.Checked = True
        lst172s.Text = "" : lst172m.Text = "" : lst172z.Text = ""
        lst1s.Text = "" : lst1m.Text = "" : lst1z.Text = ""
        lst2s.Text = "" : lst2m.Text = "" : lst2z.Text = ""
        lst3s.Text = "" : lst3m.Text = "" : lst3z.Text = ""
        lst4s.Text = "" : lst4m.Text = "" : lst4z.Text = ""
        lst5s.Text = "" : lst5m.Text = "" : lst5z.Text = ""
        lst6s.Text = "" : lst6m.Text = "" : lst6z.Text = ""
        lst7s.Text = "" : lst7m.Text = "" : lst7z.Text = ""
        lst8s.Text = "" : lst8m.Text = "" : lst8z.Text = ""
        lst9s.Text = "" : lst9m.Text = "" : lst9z.Text = ""
        lst10s.Text = "" : lst10m.Text = "" : lst10z.Text = ""
        lst11s.Text = "" : lst11m.Text = "" : lst11z.Text = ""
        lst12s.Text = "" : lst12m.Text = "" : lst12z.Text = ""
        txtImieNazwisko.Focus()
    End Sub


	Private Sub txtImieNazwisko_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImieNazwisko.KeyPress
		
		
		
		'długość imienia i nazwiska < 26 znaków
		'---------------------------------------
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		' Enter, or any key except Backspace once the text holds 25 characters, is swallowed and
		' moves focus to the place field; only the length case shows a warning.
		If KeyAscii = 13 Or (Len(txtImieNazwisko.Text) = 25 And KeyAscii <> 8) Then
			If KeyAscii <> 13 Then
				MsgBox("Imię i nazwisko lub wydarzenie nie mogą składać się z więcej niż 25 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego imienia i nazwiska")
			End If
			KeyAscii = 0
			txtMiejscowosc.Focus()
		End If
		' A key code of 0 becomes Chr(0) and Handled is set, which stops the character from being
		' inserted.
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
End Class
