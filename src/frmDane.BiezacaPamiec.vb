' Loads the entry picked in cboBiezacaPamiec from the current-list random-access file and shows it
' read-only on the form. The record number is parsed from the bracketed number at the end of the
' item text, the record is read with FileGet into Biezacy, and its kind in nieradix decides which
' controls are visible and how the two name boxes are filled. Date, time, place, coordinates and
' comment are then copied into the controls and into shared variables such as imienazw, lm, bm and
' mpol, and a one-line summary is built in spisbiez with a format chosen by kind. Finally the
' editing controls are locked, nom goes back to 0 and focus moves to the draw button. Any runtime
' error jumps to the end label, so the handler stops wherever the failure happened.
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form

    Private Sub cboBiezacaPamiec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBiezacaPamiec.SelectedIndexChanged

        'metoda pozwala wybrać wymagany element listy, aby z niego korzystać np. przy wyszukiwaniu lub wykreślaniu horoskopu

        On Error GoTo koniec

        'odszukany zostaje numer rekordu o podanym charakterze
        num = Mid(Strings.Right(cboBiezacaPamiec.Text, 6), 1, 5)
        ' Leading characters are stripped until "[" is first, so " [123" becomes "[123"; with no
        ' "[" the string empties, Right gets a negative length and the error exits the handler.
        Do Until Strings.Left(num, 1) = "["
            num = Strings.Right(num, Len(num) - 1)
        Loop

        ' Dropping the "[" leaves the digits, e.g. "[123" -> record 123.
        ObecnyRecord = CShort(Strings.Right(num, Len(num) - 1))

        'pobranie rekordu z pamięci
        If spis2 = "bieżący" Then
            spb = 1
        End If

        ' nom stays 2 while the record is being loaded and is set back to 0 near the end.
        nom = 2
        schowajMiasto()
        schowajOsobe()

        ' Reads record ObecnyRecord of the file open under BiezNum; all fields shown below come
        ' from this one read.
        FileGet(BiezNum, objB, ObecnyRecord)
        Biezacy = CType(objB, BiezacyInfo)
        ' Trimmed kind of entry; every later branch compares against this value, so the stored
        ' text must match the literals exactly.
        nieradix = Trim(Biezacy.nieradix)
        dataplik = Trim(Biezacy.dataplik)

        ' A Kontakt entry carries no date, time or zone to show, so all of these controls are
        ' hidden for it and shown for every other kind.
        chkKalendarz.Visible = nieradix <> "Kontakt"
        lblData.Visible = nieradix <> "Kontakt"
        lblCzas.Visible = nieradix <> "Kontakt"
        lblStrefa.Visible = nieradix <> "Kontakt"
        txtStrefa.Visible = nieradix <> "Kontakt"
        txtCzasStrefowy.Visible = nieradix <> "Kontakt"
        lblTablica.Visible = nieradix <> "Kontakt"
        txtTablica.Visible = nieradix <> "Kontakt"
        lblDzienTyg.Visible = nieradix <> "Kontakt"
        Data.Visible = nieradix <> "Kontakt"
        Czas.Visible = nieradix <> "Kontakt"
        DzienTygodnia.Visible = nieradix <> "Kontakt"

        lblData.Text = "data gregoriańska"

        ' Only Radix entries show the stored first name, surname and sex; every other kind reuses
        ' the two boxes for a kind label and a description.
        If nieradix = "Radix" Then

            lblImie.Text = "imię"
            txtImie.Text = Trim(Biezacy.imie)
            lblNazwisko.Text = "nazwisko"
            txtNazwisko.Text = Trim(Biezacy.nazwisko)
            lblPlec.Visible = True
            txtPlec.Visible = True
            txtPlec.Text = Biezacy.plec

        Else

            lblImie.Text = "horoskop"
            lblNazwisko.Text = "ze spisu bieżącego"
            lblPlec.Visible = False
            txtPlec.Visible = False
            txtPlec.Text = Nothing

            txtImie.Text = nieradix
            If nieradix = "Kontakt" Then
                txtImie.Text = txtImie.Text & " " & dataplik
                txtNazwisko.Text = Trim(Biezacy.imie) & "-" & Trim(Biezacy.nazwisko)
            ElseIf nieradix = "Relacja" Then
                txtNazwisko.Text = Trim(Biezacy.imie) & "-" & Trim(Biezacy.nazwisko)
            ElseIf nieradix = "Wektor chwili" Then
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
            ElseIf nieradix = "Horoskop efemerydalny" Then
                txtNazwisko.Text = Trim(dataplik)
            ElseIf nieradix = "Aspekt planetarny" Then
                ' OkreślDataplik must run before wyraz, wyraz1 and wyraz2 are read here.
                OkreślDataplik()
                txtImie.Text = nieradix
                txtNazwisko.Text = wyraz & " " & wyraz1 & "-" & wyraz2
            ElseIf nieradix = "Ingres planetarny" Then
                OkreślDataplik()
                txtImie.Text = nieradix
                txtNazwisko.Text = wyraz1 & " w " & wyraz2
            ElseIf (Strings.Left(nieradix, 9) = "Zaćmienie" Or Strings.Left(nieradix, 4) = "Faza") Then
                OkreślDataplik()
                txtNazwisko.Text = wyraz
            ElseIf nieradix = "Poczęcie" Or nieradix = "Węzły księżycowe" Then
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
            ElseIf nieradix = "Persona" Then
                ' For Persona the later of the two assignments wins, so the box ends as surname
                ' then first name.
                txtImie.Text = txtImie.Text & " " & dataplik
                txtNazwisko.Text = Trim(Biezacy.dataplik)
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
            ElseIf Trim(dataplik) <> Nothing Then
                txtImie.Text = txtImie.Text & " " & dataplik
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
                ' When the stored first name already begins with the kind text, only the surname
                ' is shown to avoid repeating it.
                If Strings.Left(Trim(Biezacy.imie), CShort(Len(nieradix))) = nieradix Then
                    txtNazwisko.Text = Trim(Biezacy.nazwisko)
                Else
                    txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
                End If
            ElseIf txtNazwisko.Text <> Nothing Then
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
            Else
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
                txtNazwisko.Text = Trim(Biezacy.imie)
            End If

            ' Both boxes are cut to 25 characters, and the shared name strings below are built
            ' from these cut values.
            txtImie.Text = Strings.Left(Trim(txtImie.Text), 25)
            txtNazwisko.Text = Strings.Left(Trim(txtNazwisko.Text), 25)

        End If

        imienazw = Trim(txtImie.Text) & " " & Trim(txtNazwisko.Text)
        nazwimie = Trim(txtNazwisko.Text) & " " & Trim(txtImie.Text)
        imie = Trim(txtImie.Text)
        nazwis = Trim(txtNazwisko.Text)

        If nieradix <> "Kontakt" And Not (nieradix = "Projekt" And (Val(Biezacy.dzien) = 0 Or Val(Biezacy.miesiac) = 0)) Then
            ' New Date throws on a day or month of 0, so an undated Projekt skips this block.
            Data.Value = New Date(Biezacy.rok, Biezacy.miesiac, Biezacy.dzien)
            ' liczSekundy decides whether the stored seconds are kept or the time is rounded down
            ' to the whole minute.
            If liczSekundy = True Then
                Czas.Value = New Date(Biezacy.rok, Biezacy.miesiac, Biezacy.dzien, Biezacy.godzina, Biezacy.minuty, Biezacy.sekundy)
            Else
                Czas.Value = New Date(Biezacy.rok, Biezacy.miesiac, Biezacy.dzien, Biezacy.godzina, Biezacy.minuty, 0)
            End If
        End If
        txtMiasto.Text = Trim(Biezacy.miasto)
        mt = Trim(txtMiasto.Text)

        ' A Projekt entry has no place, coordinates or comment, so those fields are cleared and
        ' the code jumps past them to nie.
        If nieradix = "Projekt" Then
            If Val(Biezacy.dzien) = 0 Or Val(Biezacy.miesiac) = 0 Then
                Data.Text = Nothing
                DzienTygodnia.Text = Nothing
            End If
            txtStrefa.Text = Nothing
            txtPanstwo.Text = Nothing
            txtDlugStopien.Text = Nothing
            txtDlugMinuty.Text = Nothing
            txtWE.Text = Nothing
            txtSzerStopien.Text = Nothing
            txtSzerMinuty.Text = Nothing
            txtNS.Text = Nothing
            txtKomentarz.Text = Nothing
            komentarz = Nothing
            imienazw = Trim(Biezacy.imie) & " " & Trim(Biezacy.nazwisko)
            nazwis = Trim(Biezacy.nazwisko)
            ir = Biezacy.osobaB1
            ip = Biezacy.osobaB2
            cboDomy.Text = "Projektowane"
            lblCzas.Text = "czas projektowany"
            GoTo nie
        End If

        ' Only the exact country text "Polska" selects the domestic option and sets mpol to "p";
        ' anything else, empty included, counts as foreign.
        If Trim(Biezacy.panstwo) = "Polska" Then
            optPolskie.Checked = True
            mpol = "p"
        Else
            optZagraniczne.Checked = True
            mpol = "z"
        End If

        txtMiasto.Text = Trim(Biezacy.miasto)
        mt = Trim(txtMiasto.Text)
        txtPanstwo.Text = Trim(Biezacy.panstwo)
        ptw = Trim(txtPanstwo.Text)

        If nieradix = "Kontakt" Then
            txtStrefa.Text = Nothing
        Else
            txtStrefa.Text = Trim(Biezacy.strefa)
            tetka = Trim(Biezacy.tetka)
            tetkamiast = tetka
        End If

        ' Below 100 the degree value picks a two-character slice: value 7 reads characters 15 and
        ' 16; larger degrees are shown as stored. CByte fails above 255, ending the handler.
        If Val(Biezacy.stopnieDlug) < 100 Then
            txtDlugStopien.Text = Mid$(ng, (2 * CByte(Biezacy.stopnieDlug)) + 1, 2)
        Else
            txtDlugStopien.Text = Trim(Biezacy.stopnieDlug)
        End If
            txtDlugMinuty.Text = Mid$(ng, (2 * CByte(Biezacy.minutyDlug)) + 1, 2)
            txtWE.Text = Trim(Biezacy.dlugGeog)
            txtSzerStopien.Text = Mid$(ng, (2 * CByte(Biezacy.stopnieSzer)) + 1, 2)
            txtSzerMinuty.Text = Mid$(ng, (2 * CByte(Biezacy.minutySzer)) + 1, 2)
            txtNS.Text = Trim(Biezacy.szerGeog)

        ' Degrees plus minutes over 60, e.g. 21 and 30 give 21.5; a W sign makes it -21.5.
        lm = Val(txtDlugStopien.Text) + (Val(txtDlugMinuty.Text) / 60)
        lm1 = Val(txtDlugStopien.Text)
        If txtWE.Text = "W" Then lm = -lm
        ' Same conversion for latitude; an S sign makes it negative.
        bm = Val(txtSzerStopien.Text) + (Val(txtSzerMinuty.Text) / 60)
        bm1 = Val(txtSzerStopien.Text)
        If txtNS.Text = "S" Then bm = -bm

        txtKomentarz.Text = Trim(Biezacy.komentarz)
        komentarz = txtKomentarz.Text
        cboDomy.Text = Trim(Biezacy.sysdom)

        ' Only a uni value of exactly 1 labels the time as real time; any other value labels it
        ' ephemeris time.
        If Val(Biezacy.uni) = 1 Then
            lblCzas.Text = "czas rzeczywisty"
        Else
            lblCzas.Text = "czas efemerydalny"
        End If

' Projekt entries rejoin the common path here.
nie:    zmiana = "n"

        ' The summary checks run in this order and each match jumps to nic, so an earlier case
        ' wins; a Radix entry with a non-empty dataplik takes the generic dataplik format, not the
        ' Radix ones.
        If nieradix = "Kontakt" Then
            spisbiez = nieradix & " " & Trim(dataplik) & " " &
            Trim(Biezacy.osobaSpis) & " " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        If nieradix = "Relacja" Then
            ' Date and time parts are joined as trimmed stored text, e.g. "Relacja X  12.5.1990
            ' 8:5:0 Kraków" when the stored parts hold those digits.
            spisbiez = Trim(Biezacy.nieradix) & " " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." &
                Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
                Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
                Trim(Biezacy.sekundy) & " " & Trim(Biezacy.miasto)
            GoTo nic
        ElseIf nieradix = "Wektor chwili" Then
            spisbiez = Trim(Biezacy.nieradix) & " " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." &
                Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
                Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
                Trim(Biezacy.sekundy) & " " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        ' The undated-Projekt test matches the one used when filling the date, so these entries
        ' get a summary without date or time.
        If nieradix = "Projekt" And (Val(Biezacy.dzien) = 0 Or Val(Biezacy.miesiac) = 0) Then
            spisbiez = nieradix & " " &
                Trim(Biezacy.osobaSpis) & " " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        If Strings.Left(nieradix, 8) = "Dyrekcje" Or Strings.Left(nieradix, 9) = "Progresje" Then
            ' Dyrekcje and Progresje entries always show a zone of 0 and leave the place out of
            ' the summary.
            txtStrefa.Text = "0"
            If Trim(dataplik) <> Nothing Then
                spisbiez = nieradix & "  " & Trim(dataplik) & "  " &
                Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." &
                Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
                Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
                Trim(Biezacy.sekundy)
            Else
                spisbiez = nieradix & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." &
                Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
                Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
                Trim(Biezacy.sekundy)
            End If
            GoTo nic
        End If

        If nieradix = "Persona" Then
            spisbiez = nieradix & "  " & Trim(dataplik) & "  " &
              Trim(Biezacy.dzien) & "." &
              Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
              Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
              Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        If nieradix = "Aspekt planetarny" Then
            OkreślDataplik()
            spisbiez = nieradix & "  " & wyraz & " " & wyraz1 & "-" & wyraz2 & "  " &
              Trim(Biezacy.dzien) & "." &
              Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
              Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
              Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        If nieradix = "Ingres planetarny" Then
            OkreślDataplik()
            spisbiez = nieradix & "  " & wyraz1 & " w " & wyraz2 & "  " &
              Trim(Biezacy.dzien) & "." &
              Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
              Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
              Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        If Strings.Left(nieradix, 9) = "Zaćmienie" Or Strings.Left(nieradix, 4) = "Faza" Then
            OkreślDataplik()
            spisbiez = nieradix & "  " & wyraz & "  " &
              Trim(Biezacy.osobaSpis) & "  " &
              Trim(Biezacy.dzien) & "." &
              Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
              Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
              Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        ' Any remaining kind with a non-empty dataplik puts it between the kind and the person in
        ' the summary.
        If Trim(dataplik) <> Nothing Then
            spisbiez = nieradix & "  " & Trim(dataplik) & "  " &
          Trim(Biezacy.osobaSpis) & "  " &
          Trim(Biezacy.dzien) & "." &
          Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
          Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
          Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        If nieradix = "Radix" And Trim(Biezacy.imie) = "Poczęcie" Then
            spisbiez = Trim(Biezacy.imie) & " " & Trim(Biezacy.nazwisko) & "  " & Trim(Biezacy.dzien) & "." &
               Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
               Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
               Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        ElseIf nieradix = "Radix" And Strings.Left(Biezacy.imie, 9) = "Progresje" Then
            ' This case takes the name from daneImie and daneNazwisko, not from the record.
            spisbiez = Trim(daneImie) & " " & Trim(daneNazwisko) & "  " & Trim(Biezacy.dzien) & "." &
                Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
                Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
                Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
            GoTo nic
        End If

        ' Default summary: kind, person, date, time and place.
        spisbiez = nieradix & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." &
        Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & " " &
        Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" &
        Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
nic:
        nieradixc = Trim(Biezacy.nieradix)

        ' The loaded entry is shown as a view only, so all editing controls are locked.
        txtKomentarz.ReadOnly = True
        txtImie.ReadOnly = True
        txtNazwisko.ReadOnly = True
        txtPlec.ReadOnly = True
        chkKalendarz.Enabled = False
        Data.Enabled = False
        DzienTygodnia.Enabled = False
        Czas.Enabled = False
        cboDomy.Enabled = False

        txtStrefa.ReadOnly = True
        cboMiasta.Enabled = False
        cboTown.Enabled = False
        cboTowns.Enabled = False

        ' sbf keeps the number of the record just shown, and nowemiasto is cleared because the
        ' place came from storage.
        sbf = ObecnyRecord
        nowemiasto = False

        'bardzo ważne każdorazowe ustalenie tetki miasta

        znajdzTetkeMiasta()
        ' Whatever tetka holds after znajdzTetkeMiasta is copied to tetkamiast and shown in
        ' txtTablica.
        tetkamiast = tetka
        txtTablica.Text = Trim(tetka)

        nom = 0
        ' When horoskopbiezacy is set, the horoskop mode switches to "radix" for the next drawing.
        If horoskopbiezacy = True Then horoskop = "radix"
        cmdWykreslHoroskop.Focus()

' Reached both by normal fall-through and by any runtime error, leaving the form filled only up to
' the failing step.
koniec:
    End Sub

End Class
