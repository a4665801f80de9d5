' Handles typed entry and checking of a place name, its country and its geographic coordinates on
' this form, and lays out the form's controls whenever it or one of its containers is resized. Key
' handlers accept or drop each typed character, set nom and move focus along a fixed chain of
' fields. Leave handlers check ranges and, through the shared values mpol, okinfo and blokMsgBox,
' either offer a list of places or compute lm and bm and call ZnajdzTetke. mpol is set when the
' country field is left, so the Polish coordinate ranges and focus targets apply only after a
' country has been entered. Resize handlers multiply stored base geometry from the kartaL, kartaT,
' kartaW, kartaH and kartaF arrays by skalaX and skalaY, and each container uses its own slice of
' those arrays.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts only digits and Backspace into the latitude minutes box and caps it at two
    ''' characters. On Enter it moves focus onward. Any rejected key becomes character 0.
    ''' </summary>
    Private Sub txtSzerMinuty_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress 'OK
        ' Działanie: Wprowadza witd. go do nieterminowej prognozy
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' Enter never reaches the box. If the box is empty, a warning is shown and focus stays
        ' here until minutes are typed.
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtSzerMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerMinuty.Focus()
            Else
                ' When mpol is "p", the next field is txtTablica; any other mpol goes to the
                ' hemisphere letter box txtNS.
                If mpol = "p" Then
                    txtTablica.Focus()
                Else
                    txtNS.Focus()
                End If
            End If
        ElseIf KeyAscii <> 8 And (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        Else
            ' With two characters already present, any further digit is dropped. For example, "45"
            ' blocks a third "7", while Backspace still works.
            If Len(txtSzerMinuty.Text) = 2 And KeyAscii <> 8 Then
                KeyAscii = 0
            End If
        End If

        ' The possibly zeroed code is written back, and a zeroed key is flagged as handled so the
        ' box does not take it.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Takes N or S in either case while the box is editable and stores the upper-case letter in
    ''' the box and in sg. Enter keeps the current letter. Both paths set nom and move focus to
    ''' cmdOK.
    ''' </summary>
    Private Sub txtNS_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress 'OK
        ' Działanie: Wprowadza północ z.szer. geogr. do nieterminowej prognozy
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' On a read-only box the key and the event arguments are left exactly as they came.
        If txtNS.ReadOnly = False Then
            If (UCase(Chr(KeyAscii)) = "N" Or UCase(Chr(KeyAscii)) = "S") Or (KeyAscii = 13) Then
                If KeyAscii <> 13 Then
                    ' The whole text is replaced, so the box always holds a single letter; typing
                    ' "n" over "S" leaves "N".
                    txtNS.Text = UCase(Chr(KeyAscii))
                    sg = txtNS.Text
                End If
                KeyAscii = 0
                nom = True
                cmdOK.Focus()
            ElseIf KeyAscii <> 8 Then
                KeyAscii = 0
                Beep()
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as txtNS_KeyPress but for W or E, which is kept in dg. Focus then
    ''' moves to the latitude degrees box, so longitude is entered before latitude.
    ''' </summary>
    Private Sub txtWE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress 'OK
        ' Działanie: Wprowadza wschód z.dł. geogr. do nieterminowej prognozy
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If txtWE.ReadOnly = False Then
            If (UCase(Chr(KeyAscii)) = "W" Or UCase(Chr(KeyAscii)) = "E") Or (KeyAscii = 13) Then
                If KeyAscii <> 13 Then
                    txtWE.Text = UCase(Chr(KeyAscii))
                    dg = txtWE.Text
                End If
                nom = True
                KeyAscii = 0
                txtSzerStopien.Focus()
            ElseIf KeyAscii <> 8 Then
                KeyAscii = 0
                Beep()
            End If
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing blokMsgBox on entering the place field re-enables the question in txtMiasto_Leave
    ''' and the completeness check in txtSzerMinuty_Leave for a new round of input.
    ''' </summary>
    Private Sub txtMiasto_Enter(sender As Object, e As System.EventArgs) Handles txtMiasto.Enter

        ' ustawianie zmiennej blokująecej wyświetlanie MsgBox
        blokMsgBox = False

    End Sub

    ''' <summary>
    ''' Enter, or any non-Backspace key once the box holds 24 characters, is dropped and sends focus
    ''' to the country field; only the length case shows a warning. For example, a 25th letter is
    ''' not added and focus jumps to txtPanstwo.
    ''' </summary>
    Private Sub txtMiasto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress 'OK
        ' Działanie: Wprowadza miejscowość urodzenia do nieterminowej prognozy
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Or (Len(txtMiasto.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then
                MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanej miejscowości")
            End If
            nom = True
            KeyAscii = 0
            txtPanstwo.Focus()
        ElseIf txtMiasto.ReadOnly Then
            MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowa miejscowość""", MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
            cmdMiasto.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only while blokMsgBox is clear, a place name was typed and all four coordinate number
    ''' boxes are still empty. It stores the trimmed name in mt and asks whether to start from the
    ''' nearest listed place or to type coordinates by hand.
    ''' </summary>
    Private Sub txtMiasto_Leave(sender As Object, e As System.EventArgs) Handles txtMiasto.Leave 'OK
        ' Działanie: Inicjuje zmienną wartość
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: brak
        ' Wyjście: brak

        If blokMsgBox = False And txtMiasto.Text <> vbNullString And txtDlugStopien.Text = vbNullString And txtDlugMinuty.Text = vbNullString And txtSzerStopien.Text = vbNullString And txtSzerMinuty.Text = vbNullString Then

            ' The flag is set before the dialog, so focus changes caused by the dialog or by the
            ' Focus calls below do not raise the question a second time.
            blokMsgBox = True

            mt = Trim(txtMiasto.Text)  ' miasto

            ' When the Polish option is checked, the choice leads to cboMiasta or to the longitude
            ' box; otherwise it leads to cboTowns or to the country list cboPanstwo.
            If optPolskie.Checked = True Then

                If MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" + vbCrLf + vbCrLf + "Alternatywnie możesz sam wprowadzić współrzędne geograficzne nowej miejscowości nie korzystając ze spisu", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI") = MsgBoxResult.Yes Then
                    ' okinfo 1 records the list choice. okinfo 2 records manual coordinates, and
                    ' only that value later makes txtSzerMinuty_Leave call ZnajdzTetke.
                    okinfo = 1
                    cboMiasta.Focus()
                Else
                    okinfo = 2
                    txtDlugStopien.Focus()
                End If

            Else

                If MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" + vbCrLf + vbCrLf + "Alternatywnie możesz wybrać państwo z rozwijalnej listy państw, a następnie wprowadzić współrzędne geograficzne nowej miejscowości", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI") = MsgBoxResult.Yes Then
                    okinfo = 1
                    cboTowns.Focus()
                Else
                    okinfo = 2
                    ' BringToFront places the country list above any overlapping control before it
                    ' takes focus.
                    cboPanstwo.BringToFront()
                    cboPanstwo.Focus()
                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' Applies the same 24-character limit and Enter handling as the place field; either case sets
    ''' nom and moves focus to the longitude degrees box.
    ''' </summary>
    Private Sub txtPanstwo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress 'OK
        ' Działanie: Wprowadza państwo do nieterminowej prognozy
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Or (Len(txtPanstwo.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then
                MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego państwa")
            End If
            nom = True
            KeyAscii = 0
            txtDlugStopien.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets mpol from the trimmed country name: "Polska" gives "p" and any other non-empty text
    ''' gives "z". Later coordinate checks and focus choices depend on this value.
    ''' </summary>
    Private Sub txtPanstwo_Leave(sender As Object, e As System.EventArgs) Handles txtPanstwo.Leave 'OK
        ' Działanie: Wprowadza państwo do nieterminowej prognozy
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        If txtPanstwo.Text <> vbNullString Then
            ptw = Trim(txtPanstwo.Text) ' państwo
            If ptw = "Polska" Then
                mpol = "p"   ' 'p' - jeżeli miejscowość w Polsce
            Else
                mpol = "z"   ' 'z' - jeżeli miejscowość nie jest w Polsce
            End If
        Else
            ' An empty country is refused only when a place name exists, and focus is sent back to
            ' the country box.
            If txtMiasto.Text <> vbNullString Then
                MsgBox("Wprowadż nazwę państwa", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych")
                txtPanstwo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A checked option turns red, and an unchecked one returns to the colour held in
    ''' wybraneTlo_tekst, so only the selected button in its group stands out.
    ''' </summary>
    Private Sub optPrzed_CheckedChanged(sender As Object, e As System.EventArgs) Handles optPrzed.CheckedChanged
        If optPrzed.Checked = True Then
            optPrzed.ForeColor = Color.Red
        Else
            optPrzed.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optW_CheckedChanged(sender As Object, e As System.EventArgs) Handles optW.CheckedChanged
        If optW.Checked = True Then
            optW.ForeColor = Color.Red
        Else
            optW.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optPo_CheckedChanged(sender As Object, e As System.EventArgs) Handles optPo.CheckedChanged
        If optPo.Checked = True Then
            optPo.ForeColor = Color.Red
        Else
            optPo.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ''' <summary>
    ''' The four optTermin handlers apply the same red-or-normal colouring to the term choices.
    ''' </summary>
    Private Sub optTermin0_CheckedChanged(sender As Object, e As System.EventArgs) Handles optTermin0.CheckedChanged
        If optTermin0.Checked = True Then
            optTermin0.ForeColor = Color.Red
        Else
            optTermin0.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optTermin1_CheckedChanged(sender As Object, e As System.EventArgs) Handles optTermin1.CheckedChanged
        If optTermin1.Checked = True Then
            optTermin1.ForeColor = Color.Red
        Else
            optTermin1.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optTermin2_CheckedChanged(sender As Object, e As System.EventArgs) Handles optTermin2.CheckedChanged
        If optTermin2.Checked = True Then
            optTermin2.ForeColor = Color.Red
        Else
            optTermin2.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optTermin3_CheckedChanged(sender As Object, e As System.EventArgs) Handles optTermin3.CheckedChanged
        If optTermin3.Checked = True Then
            optTermin3.ForeColor = Color.Red
        Else
            optTermin3.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ''' <summary>
    ''' Of these four frames, only fraPorod stays usable afterwards; the correlation, place and term
    ''' frames are locked.
    ''' </summary>
    Private Sub cmdInny_Click(sender As Object, e As System.EventArgs) Handles cmdInny.Click 'OK
        fraKorelacja.Enabled = False
        fraMiejsce.Enabled = False
        fraTermin.Enabled = False
        fraPorod.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to the menu: horoskop is set to "menu", the main window is hidden and this form
    ''' closed, then the main title is reset before wczytajMenu(1) runs.
    ''' </summary>
    Private Sub cmdMenu_Click(sender As Object, e As System.EventArgs) Handles cmdMenu.Click

        horoskop = "menu"
        frmAstrolog.Hide()
        Me.Close()
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO"
        wczytajMenu(1)

    End Sub

    ''' <summary>
    ''' When mpol is "p", latitude degrees outside 48 to 55 are rejected by clearing the box and
    ''' keeping focus there. For example, 47 fails and 50 passes. The empty-text test lets a blank
    ''' box be left.
    ''' </summary>
    Private Sub txtSzerStopien_Leave(sender As Object, e As System.EventArgs) Handles txtSzerStopien.Leave 'OK
        ' Działanie: Wprowadza szerokość geograficzną do wybranego horoskopu
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = vbNullString
            txtSzerStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When the box is read-only and filled, a click puts the stored value b1m back into it.
    ''' </summary>
    Private Sub txtSzerStopien_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown 'OK
        If txtSzerStopien.ReadOnly = True And txtSzerStopien.Text <> vbNullString Then txtSzerStopien.Value = b1m
    End Sub

    ''' <summary>
    ''' Acts when mpol is "p" and blokMsgBox is clear. It first requires all six coordinate boxes to
    ''' be filled, then computes decimal lm and bm. In the manual-coordinates case (okinfo 2) it
    ''' runs ZnajdzTetke and acts on its outcome.
    ''' </summary>
    Private Sub txtSzerMinuty_Leave(sender As Object, e As System.EventArgs) Handles txtSzerMinuty.Leave ' OK
        ' Działanie: Wprowadza szerokość geograficzną do wybranego horoskopu
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak

        If blokMsgBox = False And mpol = "p" Then

            'uzupełnianie pól współrzednych geograficznych
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                ' blokMsgBox is set after the warning so the following Leave does not repeat it.
                ' Focus goes to the first empty box in the order longitude degrees, longitude
                ' minutes, W/E, latitude degrees, latitude minutes, N/S.
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                blokMsgBox = True 'blokuje procedurę pzrgotuje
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

                ' Degrees plus minutes over 60 give decimal degrees: 21 and 30 give 21.5, and 52
                ' and 15 give 52.25.
                lm = txtDlugStopien.Value + (txtDlugMinuty.Value / 60) ' dł.geogr. miasta (wsch.)
                bm = txtSzerStopien.Value + (txtSzerMinuty.Value / 60) ' szer.geogr. miasta (pół.)

                ' Only okinfo 2 runs the search; with any other okinfo, only lm and bm are
                ' updated.
                If okinfo = 2 Then

                    ' szukanie najbliższej miejscowości
                    ZnajdzTetke()

                    zmiana = "n"

                    ' powrót do wprowadzania danych
                    If Akcept = False Then
                        blokMsgBox = True 'blokuje procedurę pzrgotuje
                        txtDlugStopien.Focus()
                    Else
                        ' tetka is kept in tetkamiast and shown trimmed in txtTablica. Resetting
                        ' okinfo to 0 stops the search from running again on the next Leave, and
                        ' focus moves to cmdOK.
                        tetkamiast = tetka
                        txtTablica.Text = Trim(tetka)
                        okinfo = 0
                        cmdOK.Focus()
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' On a read-only, filled box a click restores the stored value b2m. The next handler does the
    ''' same with l2m for longitude minutes, and the degrees handler below does so with l1m.
    ''' </summary>
    Private Sub txtSzerMinuty_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown 'OK
        If txtSzerMinuty.ReadOnly = True And txtSzerMinuty.Text <> vbNullString Then txtSzerMinuty.Value = b2m
    End Sub

    Private Sub txtDlugMinuty_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown 'OK
        If txtDlugMinuty.ReadOnly = True And txtDlugMinuty.Text <> vbNullString Then txtDlugMinuty.Value = l2m
    End Sub

    ''' <summary>
    ''' When mpol is "p", longitude degrees must lie between 14 and 27. For example, 13 is cleared
    ''' and refocused, while 21 passes.
    ''' </summary>
    Private Sub txtDlugStopien_Leave(sender As Object, e As System.EventArgs) Handles txtDlugStopien.Leave 'OK
        ' Działanie: Wprowadza długość geograficzną do wybranego horoskopu
        ' Funkcje: brak
        ' Parametry: sender - formatka właściwa
        '            e - wartość wprowadzana
        ' Wejście: e
        ' Wyjście: brak
        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = vbNullString
            txtDlugStopien.Focus()
        End If
    End Sub

    Private Sub txtDlugStopien_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown 'OK
        If txtDlugStopien.ReadOnly = True And txtDlugStopien.Text <> vbNullString Then txtDlugStopien.Value = l1m
    End Sub

    ''' <summary>
    ''' Fits the form to the main window minus a margin. When lupka is on, it computes scale factors
    ''' against a base of 990 by 667, then repositions the ten top-level controls from their stored
    ''' base geometry.
    ''' </summary>
    Private Sub frmInfo_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        Dim kontrolki() As Control = {fraPorod, fraTermin, fraKorelacja, fraMiejsce, cmdNowy, cmdMenu, cmdInny, cmdPrev, cmdNext, cmdOK}

        forma = "Poczęcie"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43

        If lupka = True Then
            ' Example: a 1485 by 1000 form gives skalaX 1.5 and skalaY about 1.499, and skalaF
            ' takes the smaller value, about 1.499.
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            ' Without lupka the layout stays at base size, whatever the window size.
            skalaX = 1 : skalaY = 1
        End If

        ' When blokuj and lupka are both set, the main window is made fully transparent, wyrazOpa
        ' is set to "startResize", Timer1 is started and wczytajPoczecieLocal runs.
        If blokuj = True And lupka = True Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajPoczecieLocal()
        End If

        ' zmianaRozmiaru is True when lupka differs from skalaFormy, which holds the lupka value
        ' stored at the last recorded resize or deactivation.
        zmianaRozmiaru = (lupka <> skalaFormy)

        ' There are three cases. A scale of 1 after a lupka change drops the background image. A
        ' zero scale, or no change, does nothing. Otherwise the controls are rescaled.
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
        ElseIf skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then
        Else
            ' When the colour is not 64,64,64 and the scale changed, the image is removed before
            ' the controls move. It is set again below only at scale 1 or when both axes are
            ' enlarged, and only while wejscie is False.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then  'background
                Me.BackgroundImage = Nothing
            End If
            If blokuj = False Then
                ' Slots 0 to 9 of the karta arrays belong to these ten controls in the order of
                ' kontrolki. Positions scale by axis, while font sizes scale by skalaY alone.
                For i As Short = 0 To 9
                    kontrolki(i).Left = kartaL(i) * skalaX
                    kontrolki(i).Top = kartaT(i) * skalaY
                    kontrolki(i).Width = kartaW(i) * skalaX
                    kontrolki(i).Height = kartaH(i) * skalaY
                    kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
                Next i
            End If
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then
                Me.BackgroundImage = My.Resources.niebo2
            End If
            ' The change is recorded, by clearing zmianaRozmiaru and storing lupka in skalaFormy,
            ' only at scale 1 or when both axes are enlarged. A shrink leaves zmianaRozmiaru True
            ' for the next resize.
            If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
                zmianaRozmiaru = False : skalaFormy = lupka
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stacks the two origin options, one above the other, at fixed base sizes scaled by axis. The
    ''' fonts take panMiasta's name and style with a base size of 14.25; at skalaY 1.5 the second
    ''' option starts at 45.
    ''' </summary>
    Private Sub fraMiasto_Resize(sender As Object, e As System.EventArgs) Handles fraMiasto.Resize
        optPolskie.Left = 0
        optPolskie.Top = 0
        optPolskie.Width = 197 * skalaX
        optPolskie.Height = 31 * skalaY
        optPolskie.Font = New Font(panMiasta.Font.Name, 14.25 * skalaY, panMiasta.Font.Style, panMiasta.Font.Unit)


        optZagraniczne.Left = 0
        optZagraniczne.Top = 30 * skalaY
        optZagraniczne.Width = 197 * skalaX
        optZagraniczne.Height = 31 * skalaY
        optZagraniczne.Font = New Font(panMiasta.Font.Name, 14.25 * skalaY, panMiasta.Font.Style, panMiasta.Font.Unit)
    End Sub

    ''' <summary>
    ''' panMiasta uses fixed base geometry, 904 by 207 at offset 1,31, with a 15.75 base font,
    ''' scaled like the other controls.
    ''' </summary>
    Private Sub fraMiejsce_Resize(sender As Object, e As System.EventArgs) Handles fraMiejsce.Resize
        panMiasta.Left = 1 * skalaX
        panMiasta.Top = 31 * skalaY
        panMiasta.Width = 904 * skalaX
        panMiasta.Height = 207 * skalaY
        panMiasta.Font = New Font(panMiasta.Font.Name, 15.75 * skalaY, panMiasta.Font.Style, panMiasta.Font.Unit)
    End Sub

    ''' <summary>
    ''' The six controls of this frame use karta slots 10 to 15. Nothing is moved while blokuj is
    ''' set.
    ''' </summary>
    Private Sub fraPorod_Resize(sender As Object, e As System.EventArgs) Handles fraPorod.Resize
        Dim kontrolki() As Control = {lblTermin, optPrzed, optW, optPo, txtIle, lblIle}
        If blokuj = False Then
            For i As Int16 = 0 To 5
                kontrolki(i).Left = kartaL(i + 10) * skalaX
                kontrolki(i).Top = kartaT(i + 10) * skalaY
                kontrolki(i).Width = kartaW(i + 10) * skalaX
                kontrolki(i).Height = kartaH(i + 10) * skalaY
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 10) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' The five term controls use karta slots 16 to 20, in the order of kontrolki.
    ''' </summary>
    Private Sub fraTermin_Resize(sender As Object, e As System.EventArgs) Handles fraTermin.Resize
        Dim kontrolki() As Control = {lblCzas, optTermin0, optTermin1, optTermin2, optTermin3}
        If blokuj = False Then
            For i As Int16 = 0 To 4
                kontrolki(i).Left = kartaL(i + 16) * skalaX
                kontrolki(i).Top = kartaT(i + 16) * skalaY
                kontrolki(i).Width = kartaW(i + 16) * skalaX
                kontrolki(i).Height = kartaH(i + 16) * skalaY
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 16) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' The 25 controls of the place panel use karta slots 27 to 51; for example, fraMiasto at index
    ''' 24 reads slot 51.
    ''' </summary>
    Private Sub panMiasta_Resize(sender As Object, e As System.EventArgs) Handles panMiasta.Resize
        Dim kontrolki() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, lblSzerGeogr, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, cboPanstwo, txtTablica, cmdInfo, cboMiasta, cboTown, cboTowns, cmdKomputer, cmdMiasto, fraMiasto}
        If blokuj = False Then
            For i As Int16 = 0 To 24
                kontrolki(i).Left = kartaL(i + 27) * skalaX
                kontrolki(i).Top = kartaT(i + 27) * skalaY
                kontrolki(i).Width = kartaW(i + 27) * skalaX
                kontrolki(i).Height = kartaH(i + 27) * skalaY
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 27) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
            ' After scaling, the W/E and N/S letter boxes are given the height of their
            ' neighbouring minutes boxes so each coordinate row lines up.
            txtWE.Height = txtDlugMinuty.Height
            txtNS.Height = txtSzerMinuty.Height
        End If
    End Sub

    ''' <summary>
    ''' The six labels of this frame use karta slots 21 to 26, which lie between the term slots and
    ''' the place-panel slots.
    ''' </summary>
    Private Sub fraKorelacja_Resize(sender As Object, e As System.EventArgs) Handles fraKorelacja.Resize
        ' Działanie: Zmiana wymiarów kontrolek panelu korelacji danych terminowej
        '            prognozy po zmianie wymiarów okna ekranowego
        ' Funkcje: brak
        ' Procedury: brak
        ' Zmienne: brak
        ' Composity: lblPoczęcie1, lblPoczęcie2, lblPoczęcie3, lblRadix1, lblRadix2,
        '            lblRadix3
        ' Parametry: brak
        ' Wejście:
        ' lblPoczęcie1.Left, lblPoczęcie1.Top, lblPoczęcie1.Height, lblPoczęcie1.Wifth, lblPoczęcie1.Font
        ' lblPoczęcie2.Left, lblPoczęcie2.Top, lblPoczęcie2.Height, lblPoczęcie2.Wifth, lblPoczęcie2.Font
        ' lblPoczęcie3.Left, lblPoczęcie3.Top, lblPoczęcie3.Height, lblPoczęcie3.Wifth, lblPoczęcie3.Font
        ' lblRadix1.Left, lblRadix1.Top, lblRadix1.Height, lblRadix1.Wifth, lblRadix1.Font
        ' lblRadix2.Left, lblRadix2.Top, lblRadix2.Height, lblRadix2.Wifth, lblRadix2.Font
        ' lblRadix3.Left, lblRadix3.Top, lblRadix3.Height, lblRadix3.Wifth, lblRadix3.Font
        ' Wyjście:
        ' lblPoczęcie1.Left, lblPoczęcie1.Top, lblPoczęcie1.Height, lblPoczęcie1.Wifth, lblPoczęcie1.Font
        ' lblPoczęcie2.Left, lblPoczęcie2.Top, lblPoczęcie2.Height, lblPoczęcie2.Wifth, lblPoczęcie2.Font
        ' lblPoczęcie3.Left, lblPoczęcie3.Top, lblPoczęcie3.Height, lblPoczęcie3.Wifth, lblPoczęcie3.Font
        ' lblRadix1.Left, lblRadix1.Top, lblRadix1.Height, lblRadix1.Wifth, lblRadix1.Font
        ' lblRadix2.Left, lblRadix2.Top, lblRadix2.Height, lblRadix2.Wifth, lblRadix2.Font
        ' lblRadix3.Left, lblRadix3.Top, lblRadix3.Height, lblRadix3.Wifth, lblRadix3.Font
        Dim kontrolki() As Control = {lblPoczęcie1, lblPoczęcie2, lblPoczęcie3, lblRadix1, lblRadix2, lblRadix3}
        If blokuj = False Then
            For i As Int16 = 0 To 5
                kontrolki(i).Left = kartaL(i + 21) * skalaX
                kontrolki(i).Top = kartaT(i + 21) * skalaY
                kontrolki(i).Width = kartaW(i + 21) * skalaX
                kontrolki(i).Height = kartaH(i + 21) * skalaY
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 21) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Showing the form while forma is "Poczęcie" and the colour is not 64,64,64 sets the niebo2
    ''' image and clears wejscie. Hiding it under lupka after forma has changed, or any change while
    ''' the colour is 64,64,64, removes the image and sets wejscie, which frmInfo_Resize checks
    ''' before restoring the image.
    ''' </summary>
    Private Sub frmInfo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And forma = "Poczęcie" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo2
            wejscie = False
        ElseIf (lupka = True And forma <> "Poczęcie" And Me.Visible = False) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    ''' <summary>
    ''' Storing lupka in skalaFormy here means the next resize sees no scale change unless lupka is
    ''' switched in the meantime.
    ''' </summary>
    Private Sub frmInfo_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

    ''' <summary>
    ''' Builds signed decimal coordinates from the six boxes and runs ZnajdzTetke. On acceptance it
    ''' locks every place and coordinate field.
    ''' </summary>
    Private Sub cmdInfo_Click(sender As Object, e As System.EventArgs) Handles cmdInfo.Click 'OK
        ' Działanie: Wyszukiwanie "najbliższej" tetki dla wprowadzonego
        '            horoskopu
        ' Funkcje: brak
        ' Procedury: ZnajdzTetke
        ' Zmienne: brak
        ' Composity: cmdInfo, txtSzerStopien, txtSzerMinuty, txtDlugStopien,
        '            txtDlugMinuty
        ' Parametry: brak
        ' Wejście:
        ' txtDlugStopien.Text
        ' txtDlugMinuty.Text
        ' txtWE.Text
        ' txtSzerStopien.Text
        ' txtSzerMinuty.Text
        ' txtNS.Text
        ' Wyjście:
        ' lm
        ' bm
        ' okinfo
        ' txtMiasto.ReadOnly
        ' txtPanstwo.ReadOnly
        ' txtDlugStopien.ReadOnly
        ' txtDlugMinuty.ReadOnly
        ' txtWE.ReadOnly
        ' txtSzerStopien.ReadOnly
        ' txtSzerMinuty.ReadOnly
        ' txtNS.ReadOnly
        ' cmdInfo.Visible
        ' nowemiasto

        ' uzupełnianie pól współrzednych geograficznych
        lm = Val(txtDlugStopien.Text) + (Val(txtDlugMinuty.Text) / 60) ' dł.geogr. miasta (wsch.)
        ' West longitude and south latitude become negative; for example, 15 degrees 30 minutes W
        ' gives -15.5. Val turns an empty box into 0.
        If txtWE.Text = "W" Then lm = -lm
        bm = Val(txtSzerStopien.Text) + (Val(txtSzerMinuty.Text) / 60) ' szer.geogr. miasta (pół.)
        If txtNS.Text = "S" Then bm = -bm

        ' szukanie najbliższej miejscowości
        ZnajdzTetke()

        ' powrót do wprowadzania danych
        If Akcept = True Then
            ' On acceptance the search button is hidden, every place and coordinate box becomes
            ' read-only, nowemiasto is cleared and focus moves to cmdNext. Otherwise focus returns
            ' to longitude degrees.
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
            nowemiasto = False
            cmdNext.Focus()
        Else
            txtDlugStopien.Focus()
        End If

    End Sub

End Class
