' Handles the city, date and time entry form: it tracks which part of the time field was stepped,
' validates coordinates, works out the time-zone table and zone, and rescales the controls to the
' size of the main window. The time, coordinate and zone handlers share module-level state such as
' g, f, skd, nom, sc, sctab, tetka, tetetka, blokMsgBox and zmiana, so one handler's result is
' read by the next. Changing txtStrefa.Text from the other handlers re-enters
' txtStrefa_TextChanged, which can offer to convert between local and zone time. The resize
' handlers place each control from design-time arrays indexed as 0–4 for the form, 5–13 for
' panData and 14–44 for panMiasto, multiplied by skalaX and skalaY.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True while the form is hidden with the background cleared; while True, the resize
    ''' handler does not put the sky image back.
    ''' </summary>
    Dim wejscie As Boolean

    ''' <summary>
    ''' Works out the direction of a step by comparing the new value with the last stored hour g,
    ''' minute f and second skd, wrapping 23↔0 and 59↔0. For example, g = 23 and a new hour of 0
    ''' counts as an upward hour step. Hour is tested before minute and minute before second, and up
    ''' before down, so only the first match calls następny or poprzedni.
    ''' </summary>
    Private Sub Czas_ValueChanged(sender As Object, e As EventArgs) Handles Czas.ValueChanged

        If kal Then
            ' A zero nom is raised to 1 here, so the date and zone checks below run unless nom is
            ' already above 1.
            If nom = 0 Then
                nom = 1
            End If
            If Czas.Value.Hour = g + 1 Or (Czas.Value.Hour = 0 And g = 23) Then
                dataznak = "g"
                znakczas = "góra"
                następny()
                zmiana = "t"
            ElseIf Czas.Value.Minute = f + 1 Or (Czas.Value.Minute = 0 And f = 59) Then
                dataznak = "f"
                znakczas = "góra"
                następny()
                zmiana = "t"
            ElseIf kal And liczSekundy And (Czas.Value.Second = skd + 1 Or (Czas.Value.Second = 0 And skd = 59)) Then
                dataznak = "s"
                znakczas = "góra"
                następny()
                zmiana = "t"
            ElseIf Czas.Value.Hour = g - 1 Or (Czas.Value.Hour = 23 And g = 0) Then
                dataznak = "g"
                znakczas = "dół"
                poprzedni()
                zmiana = "t"
            ElseIf Czas.Value.Minute = f - 1 Or (Czas.Value.Minute = 59 And f = 0) Then
                dataznak = "f"
                znakczas = "dół"
                poprzedni()
                zmiana = "t"
            ElseIf kal And liczSekundy And (Czas.Value.Second = skd - 1 Or (Czas.Value.Second = 59 And skd = 0)) Then
                dataznak = "s"
                znakczas = "dół"
                poprzedni()
                zmiana = "t"
            ElseIf Czas.Value.Hour = g Or Czas.Value.Minute = f Then
                zmiana = "t"
            Else
                zmiana = "n"
            End If

            ' The new values become the reference for the next change, so this must come after the
            ' comparisons above.
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy Then
                skd = Czas.Value.Second
            Else
                skd = 0
            End If
            If nom = 1 Then
                ' sctab keeps the zone in force before the checks, and txtStrefa_TextChanged
                ' compares against it when deciding whether to offer a conversion.
                sctab = sc
                sprawdzDate()
                sprawdzZmianeStrefy()
            End If
            If optPolskie.Checked = True Then
                cboMiasta.Focus()
            Else
                cboTowns.Focus()
            End If
        End If

    End Sub

    'procedura sprawdzania wprowadzonego znaku
    Private Sub txtRok_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only Enter (13), Backspace (8), '-' and the digits 0–9 get through; any other key shows
        ' a warning and is swallowed by setting it to 0 and Handled.
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> Asc("-") Then
            If KeyAscii < Asc("0") Or KeyAscii > Asc("9") Then
                MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie daty w formularzu danych")
                KeyAscii = 0
            End If
        End If
        znakczas = "key"
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub cmdInfo_Click(sender As Object, e As EventArgs) Handles cmdInfo.Click

        ' Val gives 0 for empty or non-numeric text. For example, 21 and 30 give 21.5, and "W"
        ' turns it into -21.5; a latitude with "S" is negated the same way.
        lm = Val(txtDlugStopien.Text) + (Val(txtDlugMinuty.Text) / 60)
        If txtWE.Text = "W" Then lm = -lm
        bm = Val(txtSzerStopien.Text) + (Val(txtSzerMinuty.Text) / 60)
        If txtNS.Text = "S" Then bm = -bm

        'okrewslenie nazwy Tablicy
        ZnajdzTetke()
        ' On acceptance, the coordinate and zone fields are locked and the table name is kept in
        ' tetkamiast. chkGMT_CheckedChanged uses that copy to restore the table when GMT is
        ' switched off again.
        If Akcept = True Then
            okinfo = 0
            cmdInfo.Visible = False
            txtMiasto.ReadOnly = True
            txtPanstwo.ReadOnly = True
            txtDlugStopien.ReadOnly = True
            txtDlugMinuty.ReadOnly = True
            txtWE.ReadOnly = True
            txtSzerStopien.ReadOnly = True
            txtSzerMinuty.ReadOnly = True
            txtNS.ReadOnly = True
            txtStrefa.ReadOnly = True

            nowemiasto = False
            tetkamiast = tetka
            txtTablica.Text = Trim(tetka)
            TabeleStref()
            txtStrefa.Text = sc
            strefazap = sc
        Else
            txtDlugStopien.Focus()
        End If

    End Sub

    Private Sub chkGMT_CheckedChanged(sender As Object, e As EventArgs) Handles chkGMT.CheckedChanged

        ' A numeric table name greater than 0 gets its own starting year from
        ' znajdzPoczatekTablicy; otherwise 1884 is used as the start of time zones.
        If Val(tetka) > 0 Then
            znajdzPoczatekTablicy()
        Else
            ypocz = 1884
        End If
        ' blokMsgBox guards against re-entry, because setting chkGMT.Checked inside this handler
        ' raises CheckedChanged again; the re-entered call then takes the blokMsgBox branch below.
        ' chkGMT_Click clears the flag again.
        If blokMsgBox = False And (yp < ypocz Or sc = "m") Then
            blokMsgBox = True
            If chkGMT.Checked = True And nom < 2 And yp < ypocz Then
                result = MsgBox("Czas strefowy nie ma sensu przed wprowadzeniem stref czasowych" & vbCrLf & "Czy na pewno chcesz go użyć do przeliczenia czasu miejscowego na czas uniwersalny ?", _
                                vbQuestion + vbYesNo, "Przeliczanie czasu miejscowego na czas uniwersalny")
                ' 7 is the No result and 6 the Yes result of MsgBox. No unticks GMT and stays on
                ' local time "m"; Yes converts with przelicz(0) and sets zone "0".
                If result = 7 Then
                    chkGMT.Checked = False
                    txtStrefa.Text = "m"
                    sc = "m"
                    tetetka = "m"
                Else
                    przelicz(0)
                    txtStrefa.Text = "0"
                    sc = "0"
                    tetetka = "n"
                End If
            ElseIf chkGMT.Checked = False And nom < 2 And yp < ypocz Then
                result = MsgBox("Czy chcesz, powracając do czasu miejscowego, przeliczyć go z czasu uniwersalnego ?", _
                                vbQuestion + vbYesNo, "Przeliczanie czasu uniwerslanego na czas miejscowy")
                ' Argument 1 is what the code passes when going back to local time, and argument 0
                ' when leaving it.
                If result = 6 Then przelicz(1)
                txtStrefa.Text = "m"
                sc = "m"
                tetetka = "m"
            End If
        ElseIf blokMsgBox Then
            chkGMT.Checked = False
        Else
            If chkGMT.Checked = True Then
                tetetka = "n"
                sc = "0"
                fraKomunikat.Visible = False
            ElseIf nieradix <> "Projekt" And txtMiasto.Text <> Nothing And txtPanstwo.Text <> Nothing _
                    And txtDlugStopien.Text <> Nothing And txtDlugMinuty.Text <> Nothing And txtWE.Text <> Nothing And txtSzerStopien.Text <> Nothing _
                    And txtSzerMinuty.Text <> Nothing And txtNS.Text <> Nothing Then
                tetka = tetkamiast
                tetetka = Nothing
                zmiana = "u"
                TabeleStref()
            Else
                sc = Nothing
                tetetka = Nothing
            End If
        End If
        tetkazap = tetka
        ' Setting the text raises txtStrefa_TextChanged whenever sc differs from the box.
        txtStrefa.Text = sc
        gmtek = chkGMT.Checked

    End Sub

    Private Sub txtNS_Leave(sender As Object, e As EventArgs) Handles txtNS.Leave
        ' Runs only when prompts are not blocked and mpol is "p". If any coordinate field is empty
        ' and nom is 0, it warns once and moves focus to the first empty field in
        ' longitude-then-latitude order.
        If (blokMsgBox = False And mpol = "p") Then
            'sprawdzenie, czy wszystkie pola wypełnione
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" _
                        Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then

                If nom = 0 Then
                    MsgBox("Uzupełnij współrzędne geograficzne", vbExclamation, "Wprowadzanie współrzędnych geograficznych")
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
            Else 'gdy wszystkie pola są wypełnione
                ' The numeric Value of the up-down controls is read here, whereas cmdInfo_Click
                ' parses their Text with Val.
                lm = txtDlugStopien.Value + (txtDlugMinuty.Value / 60)
                If txtWE.Text = "W" Then lm = -lm
                bm = txtSzerStopien.Value + (txtSzerMinuty.Value / 60)
                If txtNS.Text = "S" Then bm = -bm
                ' The table lookup runs only when okinfo is 2 and sets okinfo to 0 after success,
                ' so leaving the field again does not repeat it.
                If okinfo = 2 Then

                    'okrewslenie nazwy Tablicy
                    ZnajdzTetke()
                    zmiana = "n"
                    ' If the table is rejected, prompts are blocked and focus goes back to the
                    ' longitude degrees for correction.
                    If Akcept = False Then
                        blokMsgBox = True
                        txtDlugStopien.Focus()
                        Exit Sub
                    Else
                        txtStrefa.ReadOnly = True
                        tetkamiast = tetka
                        txtTablica.Text = Trim(tetka)
                        'okreslenie strefy czasowej
                        TabeleStref()
                        If tetetka = "t" Then
                            result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?",
                                            vbQuestion + vbYesNo, "Określanie strefy czasowej")
                            If result = 6 Then
                                ' Picks the zone of the nearest 15° meridian, with Int rounding
                                ' down. For example, lm = 21.5 gives Int(1.93) = 1, and lm = -74
                                ' gives Int(-4.43) = -5.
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
                        cmdOK.Focus()

                    End If
                End If
            End If
        End If

    End Sub

    Private Sub chkGMT_Click(sender As Object, e As EventArgs) Handles chkGMT.Click
        blokMsgBox = False
    End Sub

    Private Sub txtWE_TextChanged(sender As Object, e As EventArgs) Handles txtWE.TextChanged
        nom = 1
    End Sub

    Private Sub txtNS_TextChanged(sender As Object, e As EventArgs) Handles txtNS.TextChanged
        nom = 1
    End Sub

    Private Sub txtStrefa_TextChanged(sender As Object, e As EventArgs) Handles txtStrefa.TextChanged
        ' Reads the zone from sc, not from the box, so callers set sc before the text.
        stref = Val(sc)

        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
            fraKomunikat.Visible = False
        Else
            OkreslCzasStrefowy()
        End If
        ' Conversion is offered only after a time change (nom = 1) and only when switching between
        ' local time "m" and a numeric zone, never between two numeric zones.
        If nom = 1 And sctab <> sc And (sctab = "m" Or sc = "m") Then
            If sc = "m" Then
                result = MsgBox("Czy chcesz przeliczyć czas strefowy na miejscowy?", vbYesNo, "Zmiana czasu miejscowego na strefowy")
                If result = 6 Then przelicz(1)
            ElseIf sctab = "m" Then
                result = MsgBox("Czy chcesz przeliczyć czas miejscowy na strefowy?", vbYesNo, "Zmiana czasu strefowego na miejscowy")
                If result = 6 Then przelicz(0)
            End If
        End If

    End Sub

    Private Sub chkDomy_CheckedChanged(sender As Object, e As EventArgs) Handles chkDomy.CheckedChanged
        ' The checkbox state is copied into the shared flag wkd.
        wkd = chkDomy.Checked
    End Sub

    Private Sub frmMiastaDMR_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        '   skalowanie ekranu MiastaDMR
        Dim tablica(4) As Control

        tablica(0) = panData
        tablica(1) = Kalendarz
        tablica(2) = panMiasto
        tablica(3) = cmdExit
        tablica(4) = cmdOK

        forma = "MiastaDMR"
        Me.Left = 0
        Me.Top = 0
        ' The form is sized to fill the main window less a fixed margin, and with lupka on, scale
        ' factors are taken against a 990×667 design size. For example, a 1980×1000 form gives
        ' skalaX = 2, skalaY ≈ 1.5 and skalaF ≈ 1.5, the smaller of the two.
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43

        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1
            skalaY = 1
        End If

        ' While blokuj is set, the main window is made transparent and Timer1 is started before
        ' the city list reloads, and the control placement below is skipped.
        If blokuj And lupka Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajMiastaLocal()
        End If
        ' skalaFormy holds the lupka state last applied, so a difference means the scaling mode
        ' has switched since the last resize.
        zmianaRozmiaru = If(lupka <> skalaFormy, True, False)

        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
            Exit Sub
        End If

        ' Nothing is redone when a scale factor is 0 or when the mode is unchanged since the last
        ' completed scaling.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then
            Exit Sub
        End If

        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing

        'skalowanie kontrolek
        If blokuj = False Then
            For i As Short = 0 To 4
                ' Entry 1 is the calendar: it is centred horizontally and keeps a fixed 8.25 font
                ' instead of a scaled one.
                If i <> 1 Then
                    tablica(i).Left = kartaL(i) * skalaX
                    tablica(i).Top = kartaT(i) * skalaY
                    tablica(i).Width = kartaW(i) * skalaX
                    tablica(i).Height = kartaH(i) * skalaY
                    tablica(i).Font = New Font(tablica(i).Font.Name, kartaF(i) * skalaY, tablica(i).Font.Style, tablica(i).Font.Unit)
                Else
                    Kalendarz.Width = CInt(kartaW(i) * skalaX)
                    Kalendarz.Height = kartaH(i) * skalaY
                    Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
                    Kalendarz.Top = kartaT(i) * skalaY
                    Kalendarz.Font = New Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
                End If
            Next
            ' CShort(True) is -1 in VB, so the time box is 118 design units wide when seconds are
            ' shown and 88 when they are not, before scaling.
            Czas.Width = CInt((88 - (30 * CShort(liczSekundy))) * skalaX)
        End If

        ' The sky image returns only at scale 1 or when both axes are enlarged, not when the dark
        ' 64,64,64 background is chosen, and not while wejscie is set.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or ((skalaX > 1) And (skalaY > 1))) And (wejscie = False) Then
            Me.BackgroundImage = My.Resources.niebo_blue  'tło obrazem "niebo błekitne"
        End If

        ' skalaFormy is updated only when the form is either unscaled or enlarged on both axes, so
        ' a shrunken layout is scaled again on the next resize.
        If (skalaX = 1 And skalaY = 1) Or ((skalaX > 1) And (skalaY > 1)) Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
        kartaW(1) = kartaW(1)    'wymuszenie zmiennej "kartaW(1)" jako wczesniej uzywanej, aby nie została odrzucona przez kompilator 
    End Sub

    Private Sub fraMiasto_Resize(sender As Object, e As EventArgs) Handles fraMiasto.Resize
        '   skalowanie grupki wyboru polskie gminy/miasta zagraniczne
        If blokuj = False Then
            optPolskie.Left = 0
            optPolskie.Top = 0
            optPolskie.Width = 181 * skalaX
            optPolskie.Height = 31 * skalaY
            optPolskie.Font = New Font(optPolskie.Font.Name, 14.25 * skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)

            optZagraniczne.Left = 0
            optZagraniczne.Top = 30 * skalaY
            optZagraniczne.Width = 181 * skalaX
            optZagraniczne.Height = 31 * skalaY
            optZagraniczne.Font = New Font(optPolskie.Font.Name, 14.25 * skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)
        End If
    End Sub

    Private Sub panMiasto_Resize(sender As Object, e As EventArgs) Handles panMiasto.Resize
        '   skalowanie Panelu wprowadzania miast
        Dim tablica(30) As Control
        tablica(0) = lblMiasto
        tablica(1) = txtMiasto
        tablica(2) = lblPanstwo
        tablica(3) = txtPanstwo
        tablica(4) = lblDługGeogr
        tablica(5) = txtDlugStopien
        tablica(6) = lblSepDlugStopien
        tablica(7) = txtDlugMinuty
        tablica(8) = lblSepDlugMinuty
        tablica(9) = txtWE
        tablica(10) = lblSzerGeogr
        tablica(11) = txtSzerStopien
        tablica(12) = lblSepSzerStopien
        tablica(13) = txtSzerMinuty
        tablica(14) = lblSepSzerMinuty
        tablica(15) = txtNS
        tablica(16) = lblStrefa
        tablica(17) = chkGMT
        tablica(18) = txtStrefa
        tablica(19) = txtCzasStrefowy
        tablica(20) = lblTablica
        tablica(21) = txtTablica
        tablica(22) = fraKomunikat
        tablica(23) = cboPanstwo
        tablica(24) = cmdInfo
        tablica(25) = cboMiasta
        tablica(26) = cboTown
        tablica(27) = cboTowns
        tablica(28) = cmdCzasZegarowy
        tablica(29) = cmdNoweMiasto
        tablica(30) = fraMiasto

        If blokuj = False Then
            ' Panel controls take entries 14–44 of the design arrays, after the five form-level
            ' and nine date-panel entries.
            For i As Short = 0 To 30
                tablica(i).Left = kartaL(i + 14) * skalaX
                tablica(i).Top = kartaT(i + 14) * skalaY
                tablica(i).Width = kartaW(i + 14) * skalaX
                tablica(i).Height = kartaH(i + 14) * skalaY
                tablica(i).Font = New Font(tablica(i).Font.Name, kartaF(i + 14) * skalaY, tablica(i).Font.Style, tablica(i).Font.Unit)
            Next
            ' Box heights are set from their neighbours after scaling so each row lines up.
            txtCzasStrefowy.Height = txtStrefa.Height
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height
        End If

    End Sub

    Private Sub panData_Resize(sender As Object, e As EventArgs) Handles panData.Resize
        '   skalowanie panelu Daty ('panData')
        Dim tablica(8) As Control
        tablica(0) = lblData
        tablica(1) = Data
        tablica(2) = cmdCzasZegarowy
        tablica(3) = lblCzas
        tablica(4) = Czas
        tablica(5) = lblDzienTyg
        tablica(6) = DzienTygodnia
        tablica(7) = chkDomy
        tablica(8) = chkKalendarz

        If blokuj = False Then
            ' Date-panel controls take entries 5–13 of the design arrays.
            For i As Short = 0 To 8
                tablica(i).Left = kartaL(i + 5) * skalaX
                tablica(i).Top = kartaT(i + 5) * skalaY
                tablica(i).Width = kartaW(i + 5) * skalaX
                tablica(i).Height = kartaH(i + 5) * skalaY
                tablica(i).Font = New Font(tablica(i).Font.Name, kartaF(i + 5) * skalaY, tablica(i).Font.Style, tablica(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub frmMiastaDMR_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' Showing the form with the sky background clears wejscie; hiding it in magnified mode, or
        ' showing it with any non-dark background, clears the image and sets wejscie.
        If Visible = True And forma = "MiastaDMR" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo_blue  'tło obrazem "niebo blekitne"
            wejscie = False
            Exit Sub
        ElseIf (((lupka = True And forma <> "MiastaDMR") And Visible = False) Or (wybraneTlo <> Color.FromArgb(64, 64, 64))) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    ' Not joined to Kalendarz.Resize: under Mono each Font set raises FontChanged even for an equal
    ' font, and the calendar then snaps back to its CalendarDimensions width, so this Sub re-enters
    ' itself until the stack overflows. The designer and Load already size and place the calendar.
    Private Sub Kalendarz_Resize(sender As Object, e As EventArgs)
        '   skalowanie kalendarza
        Kalendarz.Width = 815 * skalaX
        Kalendarz.Height = 162 * skalaY
        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
        Kalendarz.Top = 142 * skalaY
        Kalendarz.Font = New Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
    End Sub

    Private Sub Kalendarz_DateSelected(sender As Object, e As DateRangeEventArgs) Handles Kalendarz.DateSelected
        ' The end of the calendar selection is copied into the date field, which triggers that
        ' field's own change handling.
        Data.Value = Kalendarz.SelectionEnd
    End Sub

    Private Sub cboMiasta_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboMiasta.DropDown

        spis2 = "miasta"
        ' The list is loaded once: afterwards cityWczyt(6) is 4, plus 1 if townWczyt is above 0,
        ' plus 2 if townsWczyt is above 0. For example, with only townWczyt set it becomes 5, and
        ' later drop-downs skip loading.
        If cityWczyt(6) < 4 Then
            Cursor = Cursors.WaitCursor
            miastaWczyt = 2
            WczytSpisMiast()
            miastaWczyt = 1
            cityWczyt(6) = 4 + If(townWczyt > 0, 1, 0) + 2 * If(townsWczyt > 0, 1, 0)
            Cursor = Cursors.Default
            cboMiasta.Focus()
        End If

    End Sub

    Private Sub cboMiasta_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Any key first makes sure the city list is loaded; Enter is then swallowed and handled as
        ' a selection of the current entry.
        Call cboMiasta_DropDown(cboMiasta, New System.EventArgs)
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs)
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

End Class
