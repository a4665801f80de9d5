' Event handlers of frmDane for the orb spinners, the time-zone box and checkbox, the coordinate
' fields, and layout scaling. Picking a harmonic in txtHarmon1 or txtHarmon2 rewrites the degree
' and minute orb spinners from one fixed table. The coordinate fields, txtStrefa and chkGMT share
' the fields sc, tetka and tetetka, and txtStrefa_TextChanged reads sc rather than the box text.
' The shared flag blokMsgBox is raised before dialogs and refocusing so re-entrant events and
' later Leave checks stay quiet, and chkGMT_Click lowers it again. Both Resize handlers place
' controls from the karta arrays: indices 0–24 for the form and 25–44 for fraDaneOsob.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    Private Sub txtHarmon1_ValueChanged(sender As Object, e As System.EventArgs) Handles txtHarmon1.ValueChanged
        'Obsługuje zmiany orbu
        If Not (ojciec <> "dane" And ojciec <> "" Or horoskop = "wieleplanet" Or horoskop = "figuryEfem" Or horoskop = "horefemer" And (bw = "wieleplanet" Or bw = "optimum")) Then
            har = txtHarmon1.Value

            orb1 = lblStopnie.Value
            orb2 = lblMinuty.Value
            ' Current orb in decimal degrees, for example 1° 30' gives 1 + 30/60 = 1.5.
            orb = orb1 + CSng(orb2 / 60)

            ' This handler only lowers the orb to the harmonic's limit when it is larger, except
            ' for harmonic 2, which always gets 1° 30'. Example: harmonic 5 with 1° 00' gives 1.0
            ' > 0.667, so the orb becomes 0° 40'.
            If har = 2 Then
                orb1 = 1
                orb2 = 30
            ElseIf har = 3 And orb > 1 Then
                orb1 = 1
                orb2 = 0
            ElseIf har = 4 And orb > 50 / 60 Then
                orb1 = 0
                orb2 = 50
            ElseIf har = 5 And orb > 40 / 60 Then
                orb1 = 0
                orb2 = 40
            ElseIf har = 6 And orb > 30 / 60 Then
                orb1 = 0
                orb2 = 30
            ElseIf har > 6 And har < 11 And orb > 20 / 60 Then
                orb1 = 0
                orb2 = 20
            ElseIf har >= 11 And har < 15 And orb > 15 / 60 Then
                orb1 = 0
                orb2 = 15
            ElseIf har >= 15 And har < 20 And orb > 10 / 60 Then
                orb1 = 0
                orb2 = 10
            ElseIf har > 20 Then
                orb1 = 0
                orb2 = 5
            End If
            lblStopnie.Value = orb1
            lblMinuty.Value = orb2
        End If
    End Sub


    Private Sub txtHarmon2_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHarmon2.SelectedItemChanged
        'Obsługuje zmiany orbu
        If Not (ojciec <> "dane" And ojciec <> "" Or horoskop = "wieleplanet" Or horoskop = "figuryEfem" Or horoskop = "horefemer" And (bw = "wieleplanet" Or bw = "optimum")) Then
            ' VB's True is -1, so a three-character item yields the one character at index 2, and
            ' a longer item yields the two characters at indices 2–3.
            har = txtHarmon2.Text.Substring(2, 2 + (Len(txtHarmon2.Text) = 3))

            orb1 = lblStopnie.Value
            orb2 = lblMinuty.Value
            orb = orb1 + CSng(orb2 / 60)

            ' This list uses the same limits as txtHarmon1 but only raises an orb that is smaller.
            ' Example: harmonic 4 with 0° 30' gives 0.5 < 0.833, so the orb becomes 0° 50'. Above
            ' harmonic 19 the orb is left as it is.
            If har = 2 Then
                orb1 = 1
                orb2 = 30
            ElseIf har = 3 And orb < 1 Then
                orb1 = 1
                orb2 = 0
            ElseIf har = 4 And orb < 50 / 60 Then
                orb1 = 0
                orb2 = 50
            ElseIf har = 5 And orb < 40 / 60 Then
                orb1 = 0
                orb2 = 40
            ElseIf har = 6 And orb < 30 / 60 Then
                orb1 = 0
                orb2 = 30
            ElseIf har > 6 And har < 11 And orb < 20 / 60 Then
                orb1 = 0
                orb2 = 20
            ElseIf har >= 11 And har < 15 And orb < 15 / 60 Then
                orb1 = 0
                orb2 = 15
            ElseIf har >= 15 And har < 20 And orb < 10 / 60 Then
                orb1 = 0
                orb2 = 10
            End If
            lblStopnie.Value = orb1
            lblMinuty.Value = orb2
        End If
    End Sub

    Private Sub chkGMT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGMT.CheckedChanged
        'Obsługa pola Czas strefowy
        If Val(tetka) > 0 Then
            znajdzPoczatekTablicy()
        Else
            ypocz = 1884
        End If

        ' Dialogs appear only before the table start year or under local time ("m"). blokMsgBox is
        ' raised first, because setting chkGMT.Checked below raises this event again, and the
        ' re-entry must take the blokMsgBox branch instead of prompting twice.
        If blokMsgBox = False And (y <= ypocz Or sc = "m") Then
            blokMsgBox = True
            ' nom below 2 limits both prompts. Declining keeps local time "m", and accepting calls
            ' przelicz(0) and switches to zone "0".
            If chkGMT.Checked = True And nom < 2 And y <= ypocz Then

                Dim odp As MsgBoxResult
                odp = MsgBox("Czas strefowy nie ma sensu przed wprowadzeniem stref czasowych" & vbNewLine & "Czy na pewno chcesz go użyć do przeliczenia czasu miejscowego na czas uniwersalny ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Przeliczanie czasu miejscowego na czas uniwersalny")
                If odp = MsgBoxResult.No Then
                    chkGMT.Checked = False
                    txtStrefa.Text = "m"
                    sc = "m"
                    tetetka = "m"
                Else
                    Call przelicz(0)
                    txtStrefa.Text = "0"
                    sc = "0"
                    tetetka = "n"
                End If
            ElseIf chkGMT.Checked = False And nom < 2 And y <= ypocz Then
                Dim odp As MsgBoxResult
                odp = MsgBox("Czy chcesz, powracając do czasu miejscowego, przeliczyć go z czasu uniwersalnego ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Przeliczanie czasu uniwerslanego na czas miejscowy")
                If odp = MsgBoxResult.Yes Then
                    Call przelicz(1)
                End If
                txtStrefa.Text = "m"
                sc = "m"
                tetetka = "m"
            End If

        ElseIf blokMsgBox = True Then
            chkGMT.Checked = False
        Else
            ' This is the ordinary case after the table's start year, or with sc other than "m".
            ' Ticking forces zone "0".
            If chkGMT.Checked = True Then
                tetetka = "n"
                sc = "0" 'obsługuje wcześniejsze wywołanie
                fraKomunikat.Visible = False
            ElseIf nieradix <> "Projekt" And txtMiasto.Text <> vbNullString And txtPanstwo.Text <> vbNullString And txtDlugStopien.Text <> vbNullString And txtDlugMinuty.Text <> vbNullString And txtWE.Text <> vbNullString And txtSzerStopien.Text <> vbNullString And txtSzerMinuty.Text <> vbNullString And txtNS.Text <> vbNullString Then
                tetka = tetkamiast
                tetetka = vbNullString
                zmiana = "u"
                Call TabeleStref()
            Else
                sc = vbNullString
                tetetka = vbNullString
            End If
        End If
        ' Final sync: sc is already set, so the TextChanged handler triggered by the next line
        ' sees the new value.
        tetkazap = tetka
        txtStrefa.Text = sc
        gmtek = chkGMT.Checked
    End Sub


    Private Sub txtSzerMinuty_Leave(sender As Object, e As EventArgs) Handles txtSzerMinuty.Leave
        ' Runs only when no suppressing dialog is pending and mpol is "p".
        If blokMsgBox = False And mpol = "p" Then
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                ' Any empty coordinate blocks the zone lookup. With nom 0 the first empty field in
                ' on-screen order gets focus; otherwise focus goes to the city list.
                If nom = 0 Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    blokMsgBox = True
                    If txtDlugStopien.Text = "" Then
                        txtDlugStopien.Focus()
                    ElseIf txtDlugMinuty.Text = "" Then
                        txtDlugMinuty.Focus()
                    ElseIf txtWE.Text = "" Then
                        txtWE.Focus()
                    ElseIf txtSzerStopien.Text = "" Then
                        txtSzerStopien.Focus()
                    ElseIf txtSzerMinuty.Text = "" Then
                        txtSzerMinuty.Focus()
                    ElseIf txtNS.Text = "" Then
                        txtNS.Focus()
                    End If
                Else
                    cboMiasta.Focus()
                End If
            Else
                ' Degrees plus minutes over 60, for example 21° 30' gives 21.5.
                lm = CDbl(txtDlugStopien.Value + txtDlugMinuty.Value / 60)
                bm = CDbl(txtSzerStopien.Value + txtSzerMinuty.Value / 60)
                'Przejście do wyznaczenia czasu strefowego
                If okinfo = 2 Then
                    ' The Polish entry skips the country box, whose Leave sets ptw for ZnajdzTetke.
                    ptw = Trim(txtPanstwo.Text)
                    ZnajdzTetke()
                    zmiana = "n"
                    If Akcept = False Then
                        blokMsgBox = True
                        txtDlugStopien.Focus()
                        Exit Sub
                    Else
                        txtStrefa.ReadOnly = True
                        tetkamiast = tetka
                        txtTablica.Text = Trim(tetka)
                        TabeleStref()
                        If tetetka = "t" Then
                            result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbNewLine & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Określanie strefy czasowej")
                            ' 6 is MsgBoxResult.Yes.
                            If result = 6 Then
                                ' Rounds the longitude to the nearest 15° meridian. For example,
                                ' 21.5 / 15 + 0.5 = 1.93 gives zone "1", and 23 / 15 + 0.5 = 2.03
                                ' gives zone "2".
                                sc = Int(lm / 15 + 0.5).ToString()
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
                        ' Resetting okinfo keeps this lookup and txtStrefa_Enter from running
                        ' again for the same entry.
                        okinfo = 0
                        cmdWykreslHoroskop.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtDlugStopien_Leave(sender As Object, e As EventArgs) Handles txtDlugStopien.Leave
        ' With mpol "p" the longitude degrees must lie in 14–27. Out-of-range input is cleared and
        ' refocused, and an empty box is left alone.
        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = vbNullString
            txtDlugStopien.Focus()
        End If
    End Sub

    Private Sub txtSzerStopien_Leave(sender As Object, e As EventArgs) Handles txtSzerStopien.Leave
        ' With mpol "p" the latitude degrees must lie in 48–55.
        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = vbNullString
            txtSzerStopien.Focus()
        End If
    End Sub

    Private Sub txtDlugStopien_MouseDown(sender As Object, e As MouseEventArgs) Handles txtDlugStopien.MouseDown
        'przywraca do tekstu oryginalnego po edycji
        If txtDlugStopien.ReadOnly Then
            ' A click on a read-only box puts the stored value l1m back; the next three handlers
            ' do the same with l2m, b1m and b2m.
            txtDlugStopien.Value = l1m
        End If
    End Sub

    Private Sub txtDlugMinuty_MouseDown(sender As Object, e As MouseEventArgs) Handles txtDlugMinuty.MouseDown
        'przywraca do tekstu oryginalnego po edycji
        If txtDlugMinuty.ReadOnly Then
            txtDlugMinuty.Value = l2m
        End If
    End Sub

    Private Sub txtSzerStopien_MouseDown(sender As Object, e As MouseEventArgs) Handles txtSzerStopien.MouseDown
        'przywraca do tekstu oryginalnego po edycji
        If txtSzerStopien.ReadOnly Then
            txtSzerStopien.Value = b1m
        End If
    End Sub

    Private Sub txtSzerMinuty_MouseDown(sender As Object, e As MouseEventArgs) Handles txtSzerMinuty.MouseDown
        'przywraca do tekstu oryginalnego po edycji
        If txtSzerMinuty.ReadOnly Then
            txtSzerMinuty.Value = b2m
        End If
    End Sub

    Private Sub chkGMT_Click(sender As Object, e As System.EventArgs) Handles chkGMT.Click
        ' Lowers the flag raised by the dialog paths so later prompts and Leave checks can run
        ' again.
        blokMsgBox = False
    End Sub

    Private Sub txtStrefa_Enter(sender As Object, e As EventArgs) Handles txtStrefa.Enter
        ' Runs only for a new city that has no zone yet, is not accepted, and has okinfo 2.
        If nowemiasto = True And sc = vbNullString And Akcept = False And okinfo = 2 Then
            If txtDlugStopien.Text <> vbNullString And txtDlugMinuty.Text <> vbNullString And txtWE.Text <> vbNullString And txtSzerStopien.Text <> vbNullString And txtSzerMinuty.Text <> vbNullString And txtNS.Text <> vbNullString Then
                bm = Val(txtSzerStopien.Text) + (Val(txtSzerMinuty.Text) / 60)
                lm = Val(txtDlugStopien.Text) + (Val(txtDlugMinuty.Text) / 60)
                ' Unlike txtSzerMinuty_Leave, this path makes western longitude and southern
                ' latitude negative.
                If txtWE.Text = "W" Then lm = -lm
                If txtNS.Text = "S" Then bm = -bm

                'Przejście do wyznaczenia czasu strefowego
                ZnajdzTetke()
                If Akcept = False Then
                    blokMsgBox = True
                    txtDlugStopien.Focus()
                    Exit Sub
                Else
                    TabeleStref()
                    txtStrefa.Text = sc
                    OkreslCzasStrefowy()
                    ' The table name is shown, and focus moves to plotting, only when tetka holds
                    ' a number.
                    If Val(tetka) > 0 Then
                        txtTablica.Text = Trim(tetka)
                        cmdWykreslHoroskop.Focus()
                    End If
                End If
            Else
                ' Raising the flag keeps txtSzerMinuty_Leave from prompting while the user fills
                ' the first empty field.
                blokMsgBox = True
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
            End If
        End If
    End Sub

    Private Sub txtStrefa_TextChanged(sender As Object, e As EventArgs) Handles txtStrefa.TextChanged
        ' Driven by sc, not by the box text. Val("m") is 0, so local time gives stref 0.
        stref = Val(sc)
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
            fraKomunikat.Visible = False
        Else
            OkreslCzasStrefowy()
        End If
        ' With nom 1, a change between local time "m" and a zone, compared with sctab, offers a
        ' conversion. Going to "m" uses przelicz(1) and leaving "m" uses przelicz(0), matching
        ' chkGMT_CheckedChanged.
        If nom = 1 And sctab <> sc And (sctab = "m" Or sc = "m") Then
            If sc = "m" Then
                Dim odp As MsgBoxResult
                odp = MsgBox("Czy chcesz przeliczyć czas strefowy na miejscowy?", MsgBoxStyle.YesNo, "Zmiana czasu miejscowego na strefowy")
                If odp = MsgBoxResult.Yes Then
                    Call przelicz(1)
                End If
            ElseIf sctab = "m" Then
                Dim odp As MsgBoxResult
                odp = MsgBox("Czy chcesz przeliczyć czas miejscowy na strefowy?", MsgBoxStyle.YesNo, "Zmiana czasu strefowego na miejscowy")
                If odp = MsgBoxResult.Yes Then
                    Call przelicz(0)
                End If
            End If
        End If
    End Sub

    Private Sub optPolskie_Click(sender As Object, e As EventArgs) Handles optPolskie.Click
        ' When spb is 1, only a warning is shown; the option itself is not switched back here.
        If spb = 1 Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
        End If
    End Sub

    Private Sub optZagraniczne_Click(sender As Object, e As EventArgs) Handles optZagraniczne.Click
        If spb = 1 Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
        End If
    End Sub

    Private Sub cmdCzasZegarowy_VisibleChanged(sender As Object, e As EventArgs) Handles cmdCzasZegarowy.VisibleChanged
        ' Keeps chkZostaw shown exactly when cmdCzasZegarowy is shown.
        chkZostaw.Visible = cmdCzasZegarowy.Visible
    End Sub

    Private Sub cboDomy_MouseMove(sender As Object, e As MouseEventArgs) Handles cboDomy.MouseMove
        ' The tooltip text is set on the first mouse move only, because the flag is cleared right
        ' after.
        If ToolTip Then
            ToolTip1.SetToolTip(cboDomy, "system domów z ustawień menu dla nowych danych" & vbNewLine & "lub zapisany w danych horoskopowych ze spisu" & vbNewLine & "tu można go zmienić dla konkretnego horoskopu")
        End If
        ToolTip = False
    End Sub

    Private Sub cboDomy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDomy.SelectedIndexChanged
        ' Saves the chosen house system in sd and moves focus on to the date.
        sd = cboDomy.Text
        Data.Focus()
    End Sub


    Private Sub frmDane_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Relacja wielkości okna programu do rozmiarów tej formy
        Dim kontolek() As Control = {txtPamiecA, txtPamiecB, txtPamiecC, cboOsoby, cboBiezacaPamiec, fraDaneOsob, fraDaneMiast, cboMiasta, cboTown, cboTowns, fraPamiec, lblSpis, cboSpisy, cmdWykreslHoroskop, cmdNowaOsoba, cmdZapiszOsobe, cmdUsunOsobe, cmdNoweMiasto, cmdZapiszMiasto, cmdUsunMiasto, cmdWyjscie, fraMiasto, linHarmoniczne, panHarmoniczne, chkSort}
        'kontrolki: LiczykontrolekTab31+ ewent. menu harmon.

        If Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon" Then
            ' Both the "harmon" and "okresharmon" prefixes select the harmonic layout, which shows
            ' panHarmoniczne and the harmonic menu.
            forma = "Daneharm"
        Else
            forma = "Dane"
        End If

        'pozycja formy-nakrywki
        Me.Left = 0
        ' The form sits at the parent's origin and is sized from frmAstrolog.
        Me.Top = 0
        Me.panHarmoniczne.Visible = forma = "Daneharm"
        frmAstrolog.menuHarmon.Visible = forma = "Daneharm"

        Me.Width = frmAstrolog.Width - 20
        ' True is -1, so the harmonic layout is 28 units shorter, for example parent height minus
        ' 71 instead of minus 43.
        Me.Height = frmAstrolog.Height - 43 + 28 * (forma = "Daneharm")

        'ustalenie skali
        If lupka Then
            ' The reference width is 990, or 1190 in the harmonic layout (990 + 200). For example,
            ' a width of 1980 in the normal layout gives skalaX = 2.
            skalaX = Me.Width / (990 - 200 * (forma = "Daneharm"))
            skalaY = (Me.Height) / 667
            ' Fonts use the smaller of the two scales, so text fits both directions.
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1
            skalaY = 1
            skalaF = 1
        End If
        If blokuj = True And lupka = True Then
            'zapamiętanie stanu przeźroczystości i wyłączenie jej na czas zmiany kontrolek
            wyrazOpa = "startResize"
            ' Opacity drops to 0 while controls are reloaded, and the marker "startResize" is kept
            ' in wyrazOpa for frmAstrolog.Timer1.
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            Call wczytajDaneLocal()
        End If
        ' A pending change means the magnifier state lupka differs from the one the layout was
        ' last applied with.
        zmianaRozmiaru = lupka <> skalaFormy

        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru Then
            BackgroundImage = Nothing
        ElseIf skalaX <> 0 And skalaY <> 0 And Not (skalaFormy = lupka And Not zmianaRozmiaru) Then
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then
                BackgroundImage = Nothing
            End If

            If blokuj = False Then

                ' Index i in kontolek must match index i in kartaL, kartaT, kartaW, kartaH and
                ' kartaF.
                For i As Int16 = 0 To 24
                    kontolek(i).Left = kartaL(i) * skalaX
                    kontolek(i).Top = kartaT(i) * skalaY
                    kontolek(i).Width = kartaW(i) * skalaX
                    kontolek(i).Height = kartaH(i) * skalaY
                    kontolek(i).Font = New Font(kontolek(i).Font.Name, kartaF(i) * skalaF, kontolek(i).Font.Style, kontolek(i).Font.Unit)
                Next i

                lblDzienTyg.Left = 495 * skalaX 'przesunięcie dla wyrównania tablicy horoskopu do prawej

            End If

            ' The background image returns only at scale 1, or with both scales above 1, when
            ' wybraneTlo is not that colour and wejscie is False.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And
                    Not wejscie Then BackgroundImage = My.Resources.niebo0
            ' The applied state is recorded only at these scales. Below 1 the change stays pending
            ' and the layout is applied again on the next resize.
            If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
                zmianaRozmiaru = False
                skalaFormy = lupka
            End If
        End If
    End Sub


    Private Sub fraDaneOsob_Resize(sender As Object, e As EventArgs) Handles fraDaneOsob.Resize
        ' Relacja wielkości okna programu do rozmiarów tej formy
        Dim kontolek() As Control = {lblKomentarz, txtKomentarz, lblImie, chkZostaw, txtImie, lblNazwisko, txtNazwisko, lblPlec, txtPlec, lblDomy, cboDomy, lblData, cmdCzasZegarowy, Data, lblDzienTyg, DzienTygodnia, lblCzas, cmdCzasNieokreślony, Czas, chkKalendarz}

        If blokuj = False Then
            ' These twenty controls use karta entries 25–44, following the 25 used by
            ' frmDane_Resize.
            For i As Int16 = 0 To 19
                kontolek(i).Left = kartaL(i + 25) * skalaX
                kontolek(i).Top = kartaT(i + 25) * skalaY
                kontolek(i).Width = kartaW(i + 25) * skalaX
                kontolek(i).Height = kartaH(i + 25) * skalaY
                kontolek(i).Font = New Font(kontolek(i).Font.Name, kartaF(i + 25) * skalaF, kontolek(i).Font.Style, kontolek(i).Font.Unit)
            Next i
            ' Under lupka the comment box is raised by 2 scaled units.
            If lupka Then txtKomentarz.Top = kartaT(26) * skalaY - 2 * skalaY
            cmdCzasZegarowy.Height = Data.Height
            cmdCzasNieokreślony.Height = Czas.Height

            ' The base width of 88 is adjusted by liczSekundy before scaling, and the two buttons
            ' above are matched to the heights of Data and Czas.
            Czas.Width = (88 - 30 * liczSekundy) * skalaX 'napis przesuwa się anchorleft oraz
            'wstawiać przed pomnożeniem przez skalaX !
        End If
    End Sub
End Class
