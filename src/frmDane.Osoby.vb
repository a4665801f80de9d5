' Loads and edits one person's horoscope data on the form. Choosing a list in cboSpisy opens its
' record file (270-byte records) and writes the list name to Spisy.txt. Choosing an entry in
' cboOsoby reads one record through BazaNum and fills in the name, date, time, place, coordinates,
' zone, house system and comment. The other buttons clear fields for a new person or city, or load
' the current clock time with the stored location. nom is set to 2 while fields are filled by code
' and set back to 0 afterwards.
Imports System.IO

Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the record number in the chosen line, reads that record and copies its fields into the
    ''' controls and into shared variables (y, m, d, g, f, skd, lm, bm, sc, tetka).
    ''' </summary>
    Private Sub cboOsoby_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOsoby.SelectedIndexChanged
        ' Any runtime error jumps to the label at the end, which shows the error, resets nom to
        ' 0 and returns. Fields may then be half filled.
        On Error GoTo nastepny

        Dim i As Byte = 0



        ' The handler does nothing unless osobyWczyt is 1. cboSpisy sets it to 0 whenever a
        ' different list is opened.
        If osobyWczyt = 1 Then
            ' spis2 = "osoby" forces spb to 0, so with horoskopbiezacy set and sorting off, the
            ' choice is refused below.
            If spis2 = "osoby" Then spb = 0

            If horoskopbiezacy = True And spb = 0 And blokSort = False Then
                MsgBox("Jeżeli wybrałeś Odtworzenie horoskopu ze spisu bieżacego, musisz wybrać go ze spisu bieżącego, a nie tematycznego", MsgBoxStyle.Exclamation, "Wybór horoskopu ze spisu")
                Exit Sub
            End If

            nom = 2
            schowajMiasto()

            schowajOsobe()


            ' The record number sits in brackets at the end of the line. For text ending "an
            ' [12]", Right gives "an [12]" and Mid drops the last character to give "an [12". The
            ' loop then strips it to "[12", and CurrentRecord becomes "12".
            num = Mid(Strings.Right(cboOsoby.Text, 7), 1, 6)

            If Trim(num) = vbNullString Or Strings.Left(Trim(cboOsoby.Text), 1) = "." Then
                MsgBox("Spis " & spistemat(0) & " wymaga sprawdzenia i korekty" & vbCrLf & "Uruchom opcję menu Sprawdzenie i korekta spisów", MsgBoxStyle.Exclamation, "Błąd pliku spisu tematycznego")
                Exit Sub
            End If

            ' If no "[" is present, num shrinks until Right gets a negative length, which raises
            ' an error that the handler catches.
            Do Until Strings.Left(num, 1) = "["
                num = Strings.Right(num, Len(num) - 1)
            Loop

            CurrentRecord = Strings.Right(num, Len(num) - 1)

            ' The file is reopened with the same path, sharing and 270-byte record length used by
            ' cboSpisy, because FileGet and FilePut need the length to fit the record layout.
            If BazaNum > 0 Then 'zamknęcie bazy 
                FileClose(BazaNum)

                'ponowne otwarcie bazy
                FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)

            End If

            ' FilePut below writes Osoby back to the same CurrentRecord.
            FileGet(BazaNum, objO, CurrentRecord)

            Osoby = objO


            ' A first character of code 0 marks a field that was never written, so such a record
            ' is rejected before any dates are built from it.
            If Asc(Osoby.dzienur) = 0 Or Asc(Osoby.miesiacur) = 0 Or Asc(Osoby.rokur) = 0 Or Asc(Osoby.godzinaur) = 0 Or Asc(Osoby.minutyur) = 0 Or Asc(Osoby.sekundyur) = 0 Or Asc(Osoby.miasto) = 0 Then
                MsgBox("Spis " & spistemat(0) & " wymaga sprawdzenia i korekty" & vbCrLf & "Uruchom opcję menu Sprawdzenie i korekta spisów", MsgBoxStyle.Exclamation, "Błąd pliku spisu tematycznego")
                Exit Sub
            End If
            ' Event entries keep their title in nazwisko and the detail in imie, so the two are
            ' swapped into the text boxes.
            If Trim(Osoby.nazwisko) = "Ingres planetarny" Or Trim(Osoby.nazwisko) = "Aspekt planetarny" Or Trim(Osoby.nazwisko) = "Faza Księżyca" Or Trim(Strings.Left(Osoby.nazwisko, 9)) = "Zaćmienie" Or Trim(Strings.Left(Osoby.nazwisko, 7)) = "Relacja" Then
                txtImie.Text = Trim(Osoby.nazwisko)
                txtNazwisko.Text = Trim(Osoby.imie)
            Else
                txtNazwisko.Text = Trim(Osoby.nazwisko)
                txtImie.Text = Trim(Osoby.imie)
            End If
            If Strings.Left(txtImie.Text, 7) = "Relacja" Or Strings.Left(txtImie.Text, 6) = "Aspekt" Or Strings.Left(txtImie.Text, 6) = "Ingres" Or Strings.Left(txtImie.Text, 4) = "Faza" Or Strings.Left(txtImie.Text, 9) = "Zaćmienie" Or Strings.Left(txtImie.Text, 9) = "Solariusz" Or Strings.Left(txtImie.Text, 9) = "Lunariusz" Or Strings.Left(txtImie.Text, 12) = "Planetariusz" Or Strings.Left(txtImie.Text, 9) = "Progresje" Or Strings.Left(txtImie.Text, 5) = "Węzły" Or Trim(txtImie.Text) = "Horoskop efemerydalny" Then
                lblImie.Text = "horoskop"
                lblNazwisko.Text = "ze spisu tematycznego"
            Else
                lblImie.Text = "imię"
                lblNazwisko.Text = "nazwisko"
            End If
            ' "Kontakt" entries hide every date, time, zone and sex control, and the date block
            ' below is skipped for them.
            chkZostaw.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            cmdCzasZegarowy.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            cmdCzasNieokreślony.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            chkKalendarz.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            lblData.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            lblCzas.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            lblStrefa.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            txtStrefa.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            txtCzasStrefowy.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            lblDzienTyg.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            chkGMT.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            Data.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            Czas.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            DzienTygodnia.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            lblData.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            lblPlec.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            txtPlec.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt"
            If Strings.Left(txtImie.Text, 7) <> "Kontakt" Then
                txtPlec.Text = Trim(Osoby.plec)
                ' A year outside 1753–9998 only warns; the New Date calls below still run, and a
                ' year outside 1–9999 or a bad month or day raises an error that the handler
                ' catches.
                If Val(Osoby.rokur) > 1752 And Val(Osoby.rokur) < 9999 Then
                    chkKalendarz.Checked = True
                Else

                    Beep()

                    MsgBox("Wersja Demo pracuje w latach 1753 - 9998", MsgBoxStyle.Exclamation, "Data poza zakresem")

                End If

                Data.Value = New Date(Osoby.rokur, Osoby.miesiacur, Osoby.dzienur)
                Czas.Value = New Date(Osoby.rokur, Osoby.miesiacur, Osoby.dzienur, Osoby.godzinaur, Osoby.minutyur, Osoby.sekundyur)
                lblData.Text = "data gregoriańska"
            End If
            ' mpol is "p" for Poland and "z" otherwise. It controls whether txtTablica is shown
            ' and which option cmdCzasZegarowy checks.
            If Trim(Osoby.panstwo) = "Polska" Then
                mpol = "p"
            Else
                mpol = "z"
            End If
            chkGMT.Checked = False
            gmtek = False

            txtMiasto.Text = Trim(Osoby.miasto)
            mt = Trim(txtMiasto.Text)
            txtPanstwo.Text = Trim(Osoby.panstwo)
            ptw = Trim(txtPanstwo.Text)
            txtDlugStopien.Text = Trim(Osoby.stopnieDlug)
            txtDlugMinuty.Text = Trim(Osoby.minutyDlug)
            txtWE.Text = Trim(Osoby.dlugGeog)

            txtSzerStopien.Text = Trim(Osoby.stopnieSzer)
            txtSzerMinuty.Text = Trim(Osoby.minutySzer)
            txtNS.Text = Trim(Osoby.szerGeog)

            sc = Trim(Osoby.strefa)
            txtStrefa.Text = sc


            lblTablica.Visible = Strings.Left(txtImie.Text, 7) <> "Kontakt" And mpol = "p" And sc <> "m"
            txtTablica.Visible = nieradix <> "Kontakt" And mpol = "p" And sc <> "m"

            ' Decimal degrees: 21° 30' E gives 21 + 30/60 = 21.5, and W makes it -21.5. Latitude
            ' is handled the same way, with S as negative.
            lm = txtDlugStopien.Value + txtDlugMinuty.Value / 60
            lm1 = txtDlugStopien.Value
            If txtWE.Text = "W" Then lm = -lm

            bm = txtSzerStopien.Value + txtSzerMinuty.Value / 60
            bm1 = txtSzerStopien.Value
            If txtNS.Text = "S" Then bm = -bm

            sc = Trim(txtStrefa.Text)


            ' An "arabskie" horoscope forces Alcabitius whatever letter is stored. An empty or
            ' unknown letter falls through to Placidus.
            If Strings.Left(horoskop, 8) = "arabskie" Or Trim(Osoby.sysdom) = "L" Then
                cboDomy.Text = "Alcabitius"
            ElseIf Trim(Osoby.sysdom) = "B" Then
                cboDomy.Text = "Bez domów"
            ElseIf Trim(Osoby.sysdom) = "C" Then
                cboDomy.Text = "Campanus"
            ElseIf Trim(Osoby.sysdom) = "K" Then
                cboDomy.Text = "Koch"
            ElseIf Trim(Osoby.sysdom) = "O" Then
                cboDomy.Text = "Porfiriusz"
            ElseIf Trim(Osoby.sysdom) = "R" Then
                cboDomy.Text = "Regiomontanus"
            ElseIf Trim(Osoby.sysdom) = "T" Then
                cboDomy.Text = "Topocentryczne"
            ElseIf Trim(Osoby.sysdom) = "A" Then
                cboDomy.Text = "Równe od Asc"
            ElseIf Trim(Osoby.sysdom) = "M" Then
                cboDomy.Text = "Równe od MC"
            ElseIf Trim(Osoby.sysdom) = "Z" Then
                cboDomy.Text = "Całoznakowe"
            Else
                cboDomy.Text = "Placidus"
            End If

            If Osoby.uni = "1" Then
                lblCzas.Text = "czas rzeczywisty"
            Else
                lblCzas.Text = "czas efemerydalny"
                MsgBox("Uwaga, obliczenia prowadzone są w czasie efemerydalnym", MsgBoxStyle.Information, "Czas obliczeń")
            End If


            ' The comment file name joins name, date, time and city under the koment folder, with
            ' no extension. Input reads only the first delimited field.
            If Osoby.koment = "t" Then

                kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & Trim(Osoby.miasto)
                If File.Exists(kom) Then
                    i = FreeFile()
                    FileOpen(i, kom, OpenMode.Input)
                    kom1 = ""
                    If Not EOF(i) Then Input(i, kom1)
                    txtKomentarz.Text = kom1
                    komentarz = Trim(kom1)
                    FileClose(i)
                    i = 0
                    If kom1 = vbNullString Then
                        Osoby.koment = "n"
                        MsgBox("Plik komentarza jest pusty" & vbCrLf & "Wpis o istnieniu komentarza zostanie skorygowany", MsgBoxStyle.Information, "Korekta rekordu spisu tematycznego " & spistemat(0))
                    End If

                Else
                    Osoby.koment = "n"
                    MsgBox("Nie znaleziono pliku komentarza" & vbCrLf & "Wpis o istnieniu komentarza zostanie skorygowany", MsgBoxStyle.Information, "Korekta rekordu spisu tematycznego " & spistemat(0))

                End If

                ' A missing or empty comment file clears the flag in the stored record, so the
                ' warning is not shown again the next time the record is chosen.
                If Osoby.koment = "n" Then
                    FilePut(BazaNum, Osoby, CurrentRecord)
                End If

            Else

                txtKomentarz.Text = ""
                kom1 = ""
                komentarz = Nothing
            End If


            ' Seconds are passed on only when liczSekundy is on; otherwise skd is 0.
            y = Data.Value.Year
            m = Data.Value.Month
            d = Data.Value.Day
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy = True Then
                skd = Czas.Value.Second
            Else
                skd = 0
            End If
            okreslNieradixc()

            nieradix = nieradixc

            zmiana = "n"
            nowemiasto = False
            znajdzTetkeMiasta()
            ' Val of an empty or non-numeric value is 0, so both cases leave tetka as Nothing.
            If Val(tetka) = 0 Then tetka = Nothing
            tetkamiast = tetka
            txtTablica.Text = Trim(tetka)

            ' nom is 2 only while the fields are being filled. The error jump resets it at the label.
            nom = 0

            cmdWykreslHoroskop.Focus()

        End If

        Exit Sub
nastepny:
        ' Reached only through On Error; nom goes back to 0 so later handlers no longer see the
        ' form as being filled.
        nom = 0
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Błąd odczytu danych horoskopowych")
    End Sub

    ''' <summary>
    ''' Fills the form with the current date and time and the stored location (mt, ptw, l1m, l2m,
    ''' b1m, b2m, dg, sg), marking the chart as "Radix". dw is "z" only for the length of the
    ''' handler.
    ''' </summary>
    Private Sub cmdCzasZegarowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.Click

        chkGMT.Checked = False

        txtKomentarz.Text = Nothing

        nom = 2
        dw = "z"
        schowajOsobe()
        zegczas()

        cboDomy.Text = sysd

        If mpol = "p" Then
            optPolskie.Checked = True
        Else
            optZagraniczne.Checked = True
        End If

        zegczas()
        strefazap = sc
        ' Formatting with the short date pattern and parsing it back keeps today's date with a
        ' midnight time.
        Data.Value = Date.Parse(Now().ToString("d"))
        If liczSekundy = True Then
            Czas.Value = Date.Parse(Now().ToString("HH:mm:ss"))
        Else
            ' Without liczSekundy, the seconds are dropped by formatting only hours and minutes.
            Czas.Value = Date.Parse(Now().ToString("HH:mm"))
        End If
        txtMiasto.Text = mt
        txtPanstwo.Text = ptw
        txtDlugStopien.Text = Trim(l1m.ToString)
        ' ng is read two characters per minute value: l2m = 7 takes Mid(ng, 15, 2).
        txtDlugMinuty.Text = Mid(ng, 2 * l2m + 1, 2)
        txtWE.Text = dg
        txtSzerStopien.Text = Trim(b1m.ToString)
        txtSzerMinuty.Text = Mid(ng, 2 * b2m + 1, 2)
        txtNS.Text = sg


        txtTablica.Text = Trim(tetka)

        txtStrefa.Text = sc

        lm = l1m + l2m / 60
        If dg = "W" Then lm = -lm

        zmiana = "n"
        nieradix = "Radix"
        nieradixc = nieradix
        nom = 0

        tetkamiast = tetka
        txtTablica.Text = tetka

        dw = ""

    End Sub
    ''' <summary>
    ''' Switches the working list. Choosing the list already open does nothing.
    ''' </summary>
    Private Sub cboSpisy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpisy.SelectedIndexChanged

        wyraz = cboSpisy.Text

        gwiazda(0) = False

        If wyraz = spistemat(0) Then

        Else

            spistemat(0) = wyraz

            ' The old file number is closed and reused. A new number is taken only when none was
            ' open yet.
            If BazaNum > 0 Then 'zamknęcie poprzedniej bazy 
                FileClose(BazaNum)
            Else
                BazaNum = FreeFile()
            End If

            bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"

            FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)


            ' Setting osobyWczyt to 0 before the list is cleared makes any cboOsoby selection
            ' event raised by the clearing return at once.
            osobyWczyt = 0

            matka = "dane"

            cboOsoby.Items.Clear()

            cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & spistemat(0)

            spisynum = FreeFile()
            ' Output mode overwrites Spisy.txt, so it holds only the name of the list chosen last.
            FileOpen(spisynum, Application.StartupPath & "\Spisy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(spisynum, spistemat(0))
            FileClose(spisynum)
            cboSpisy.Text = spistemat(0)
            bazaWczyt(1) = 0
            OkreślZmianę()

        End If
    End Sub
    ''' <summary>
    ''' Clears the person and city fields and unlocks the name, sex and comment boxes for typing. An
    ''' "arabskie" horoscope presets Alcabitius.
    ''' </summary>
    Private Sub cmdNowaOsoba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNowaOsoba.Click

        spb = 0
        nom = 0
        schowajMiasto()
        schowajOsobe()
        If Strings.Left(horoskop, 8) = "arabskie" Then
            sd = "Alcabitius"
            cboDomy.Text = sd
        End If
        txtKomentarz.ReadOnly = False
        txtImie.ReadOnly = False
        txtNazwisko.ReadOnly = False
        txtPlec.ReadOnly = False
        zmiana = "n"
        txtImie.Focus()
        nom = 0

    End Sub

    Private Sub cmdNoweMiasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoweMiasto.Click

        ' Cities in the current list (spb = 1) cannot be changed here.
        If spb = 1 Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącego", MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
            Exit Sub

        Else


            nowemiasto = True
            nom = 0
            schowajMiasto()
            ' With GMT checked, tetka is kept and tetetka is set to "n"; otherwise both are
            ' cleared.
            If chkGMT.Checked = True Then
                tetetka = "n"
            Else
                tetka = Nothing
                tetetka = Nothing
            End If

            txtMiasto.Enabled = True
            txtMiasto.Focus()
            ' Clearing spis2 stops the next cboOsoby selection from forcing spb back to 0.
            spis2 = ""

            nom = 0

        End If
    End Sub

End Class
