' Handles cancelling this settings form, reacting to option changes, and laying the form out in
' proportion to the main window. Cancel reads the zmiana* flags set by the sub-editor buttons and
' the Vedic options. Only for the flagged areas does it restore values from the *Pam copies, iDruk
' entries or .old backup files, before returning to the menu. Each sub-editor button hides this
' form and frmAstrolog, retitles the main form, and shows its editor followed by frmAstrolog. The
' form's Resize handler computes skalaX/skalaY and places top-level containers from the
' kartaL/T/W/H/F arrays; setting a container's size raises its own Resize handler, which places
' its children from a fixed slice of the same arrays, so the scaling cascades down through panels
' and frames.
Imports System.IO

Partial Public Class frmUstawienia
    Inherits Form

    ''' <summary>
    ''' Discards the edits made in this session. Each restore block is guarded by its own flag, so
    ''' an area whose editor was never opened keeps its current values. Afterwards the form closes
    ''' and the main menu is rebuilt and shown.
    ''' </summary>
    Private Sub cmdAnuluj_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnuluj.Click
        Dim x As Short
        If zmianaObiektów = True Then
            ' Objects are restored by reloading figa from iDruk(12) and wyswietl from iDruk(7),
            ' then resetting the selection grid.
            figa = iDruk(12)
            wczytajFige()
            wyswietl = iDruk(7)
            wczytajObiekty()
            ' For rows 0–3 of WybranaPlaneta, the inner loop first sets columns 1–20 to True.
            ' Columns 0, 6, 12, 16, 17, 19 and 20 are then overwritten from the wys* flags, with
            ' both column 0 and column 20 taking wysPkt.
            For y = 0 To 3
                For x = 1 To 20
                    WybranaPlaneta(y, x) = True
                Next
                WybranaPlaneta(y, 0) = wysPkt
                WybranaPlaneta(y, 6) = wysCer
                WybranaPlaneta(y, 12) = wysEri
                WybranaPlaneta(y, 16) = wysCzK
                WybranaPlaneta(y, 17) = wysChi
                WybranaPlaneta(y, 19) = wysVtx
                WybranaPlaneta(y, 20) = wysPkt
            Next
        End If

        ' The ruling scheme comes back from władPam and is shown by checking the matching radio
        ' button: 0 Tradycyjne, 1 Podwojne, 2 Pojedyncze, 3 Definiowane. Any other value leaves
        ' the buttons as they are.
        iDruk(9) = władPam
        If iDruk(9) = 0 Then
            optTradycyjne.Checked = True
        ElseIf iDruk(9) = 1 Then
            optPodwojne.Checked = True
        ElseIf iDruk(9) = 2 Then
            optPojedyncze.Checked = True
        ElseIf iDruk(9) = 3 Then
            ' Checking this option raises optDefiniowane_CheckedChanged, which can show
            ' frmWładztwo and overwrite iDruk(0) and iDruk(9). Closing frmWładztwo right after
            ' keeps that editor from staying open on cancel.
            optDefiniowane.Checked = True
            frmWładztwo.Close()
        End If

        If zmianaKoloru = True Then
            ' The background index tlo, iDruk(4) and the colour variables are restored from their
            ' *Pam copies.
            tlo = tloPam : iDruk(4) = idruk4Pam
            kolZyw = kolZywPam
            kolAsp = kolAspPam
            asma = asmaPam
            ter = terPam
        End If

        If zmianaZakresu = True Then
            'W programie zapisuję zawsze tylko jeden bieżacy zakres i zmieniam jego nazwę na .old
            Dim fileEntries As String() = Directory.GetFiles(Application.StartupPath & "\Zakres")
            For Each fileName As String In fileEntries
                If Path.GetExtension(fileName) = ".old" Then
                    FileSystem.FileCopy(Application.StartupPath & "\Zakres\" & Path.GetFileName(fileName), Application.StartupPath & "\Zakres\" & Path.GetFileNameWithoutExtension(fileName) & ".dat")
                End If
            Next fileName
            If File.Exists(Application.StartupPath & "\Zakres\zakres.old") Then
                FileSystem.FileCopy(Application.StartupPath & "\Zakres\zakres.old", Application.StartupPath & "\Zakres\zakres.txt")
            End If
            ' spiszakresPam holds the value that cmdZakres_Click captured when the range editor
            ' was opened.
            spiszakres(0) = spiszakresPam
        End If

        If zmianaFormy = True Then
            kolform = kolFormPam
        End If

        If zmianaWed = True Then
            ' wedyjskie.txt is replaced from its .old backup only when that backup exists. wed
            ' entries 1, 2 and 9 are then reset from stylWed, division and dashas.
            If File.Exists(Application.StartupPath & "\wedyjskie.old") Then
                FileSystem.FileCopy(Application.StartupPath & "\wedyjskie.old", Application.StartupPath & "\wedyjskie.txt")
            End If
            wed(1) = stylWed
            wed(2) = division
            wed(9) = dashas
        End If

        ' frmAstrolog stays hidden while this form closes and the menu is loaded. horoskop is set
        ' to "menu" before wczytajMenu(1) runs.
        frmAstrolog.Hide()
        Me.Close()
        horoskop = "menu"
        wczytajMenu(1)
        frmMenuShow()
        frmAstrolog.Show()
    End Sub

    'Wstawki do modułu zdarzeń formularzy frmUstawienia
    Private Sub optSyderyczny_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSyderyczny.CheckedChanged
        ' The confirmation appears only when the form is visible, the button has just become
        ' checked, and wyraz is not "nasze". Checks made while the form is hidden, or with wyraz =
        ' "nasze", skip the dialog.
        If (Me.Visible And optSyderyczny.Checked = True) And wyraz <> "nasze" Then
            If MsgBox("Zodiak gwiazdowy (syderyczny) stosowany w astrologii wedyjskiej i zachodniej syderycznej różni się od zodiaku tropikalnego (zwrotnikowego), w którym punkt równonocy wiosennej przesuwa się precesyjnie na tle gwiazd i jest punktem 0° Barana." & vbCrLf & _
                      "W zodiaku gwiazdowym punkt 0° Barana nie zmienia położenia względem gwiazd i np. w ayanamsie Lahiri punkt 0° Wagi wyznacza gwiazda Spica." & vbCrLf & _
                      "W zależności od przyjętej ayanamsy zrównanie obu zodiaków przypada na różne lata, w ayanamsie Lahiri przypada na przełom lat 285 / 286." & vbCrLf & _
                      "Czy na pewno chcesz wybrać zodiak gwiazdowy ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wybór systemu zodiakalnego") = MsgBoxResult.Yes Then
                optSyderyczny.Checked = True
                ' Maps the ayan code letter to the combo text. L, K, R, F and G select their named
                ' ayanamsas; any other code falls back to Lahiri.
                If ayan = "L" Then
                    cboAyanamsa.Text = "Lahiri"
                ElseIf ayan = "K" Then
                    cboAyanamsa.Text = "Krishnamurti"
                ElseIf ayan = "R" Then
                    cboAyanamsa.Text = "B.V.Raman"
                ElseIf ayan = "F" Then
                    cboAyanamsa.Text = "Fagan-Bradley"
                ElseIf ayan = "G" Then
                    cboAyanamsa.Text = "Galaktyczny Równik 5° Sag"
                Else
                    cboAyanamsa.Text = "Lahiri"
                End If
                cboAyanamsa.Enabled = True
                ' The main form's mnuSfera is disabled while the sidereal zodiac is chosen, and
                ' enabled again when tropical is chosen.
                frmAstrolog.mnuSfera.Enabled = False
            Else
                ' Declining switches back to tropical. That unchecks optSyderyczny and raises this
                ' handler again with Checked False, which the guard above lets through without a
                ' second prompt.
                optTropikalny.Checked = True
                cboAyanamsa.Enabled = False
                frmAstrolog.mnuSfera.Enabled = True
            End If
        End If
    End Sub

    Private Sub optJalowyNie_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optJalowyNie.CheckedChanged
        If optJalowyNie.Checked Then
            ' Only reacts when Nie becomes checked; the combo's enabled state then mirrors
            ' optJalowyTak.Checked at that moment.
            cboJalowy.Enabled = optJalowyTak.Checked
        End If
    End Sub

    Private Sub cboJalowy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboJalowy.SelectedIndexChanged
    End Sub

    Private Sub optSredni_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSredni.CheckedChanged
        ' The note is suppressed by blokuj here, whereas optPrawdziwy_CheckedChanged uses
        ' Me.Visible, so the two notes are gated by different conditions during loading.
        If blokuj = False And optSredni.Checked Then
            MsgBox("W czasie miejscowym słonecznym średnim 1 stopień długości geograficznej przelicza się na 4 minuty czasu, czas ten nie uwzględnia niejednostajności orbitalnego ruchu Ziemi wokół Słońca, w związku z czym słońce o godz 12:00 nie góruje zawsze dokładnie nad danym południkiem miejscowym, a nawet kilkunaście minut wcześniej lub później, w zależności od pory roku." & vbCrLf & _
                  "Czas ten zaczął być stosowany wraz z wynalezieniem zegarów mechanicznych.", MsgBoxStyle.Information, "Wybór czasu słonecznego miejscowego")
        End If
    End Sub

    Private Sub optPrawdziwy_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPrawdziwy.CheckedChanged
        ' Shown only while this form is visible, so programmatic checks made before the form
        ' appears stay silent.
        If Me.Visible = True And optPrawdziwy.Checked = True Then
            MsgBox("W czasie miejscowym słonecznym prawdziwym słońce góruje nad danym południkiem miejscowym punktualnie o godzinie 12:00. Czas ten wskazywały zegary słoneczne i sygnalizowały w południe obserwatoria astronomiczne" & vbCrLf & _
                  "Czas ten był stosowany do momentu wynalezienia zegarów mechanicznych", MsgBoxStyle.Information, "Wybór czasu słonecznego miejscowego")
        End If
    End Sub

    Private Sub optDefiniowane_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDefiniowane.CheckedChanged
        If optDefiniowane.Checked Then
            ' The previous scheme value is kept in iDruk(0) before iDruk(9) is marked 3, and the
            ' user-defined ruling table is loaded. Both this form and the main form are then
            ' hidden. Unlike the sub-editor buttons, the title is written to this form's Text
            ' rather than frmAstrolog's.
            iDruk(0) = iDruk(9) : iDruk(9) = 3
            WczytajWladztwo()
            Me.Hide()
            frmAstrolog.Hide()
            tytuł = "W Ł A D Z T W O   P L A N E T A R N E   D E F I N I O W A N E   P R Z E Z   U Ż Y T K O W N I K A"
            Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
            ' frmWładztwo and frmAstrolog are shown only when blokuj is False; otherwise both stay
            ' hidden after this handler.
            If blokuj = False Then
                frmWładztwo.Show()
                frmAstrolog.Show()
            End If
        End If
    End Sub

    Private Sub optPojedyncze_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPojedyncze.CheckedChanged
    End Sub

    Private Sub optPodwojne_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPodwojne.CheckedChanged
    End Sub

    Private Sub optTradycyjne_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optTradycyjne.CheckedChanged
    End Sub

    Private Sub cmdObiekty_Click(sender As System.Object, e As System.EventArgs) Handles cmdObiekty.Click
        ' Marking zmianaObiektów makes cancel reload figa and wyswietl from iDruk(12) and
        ' iDruk(7); no separate copy is taken here. frmAstrolog is shown after the editor, so it
        ' ends up visible again with the new caption.
        zmianaObiektów = True
        frmAstrolog.Hide() : Me.Hide()
        tytuł = "U S T A W I E N I A   -   W Y Ś W I E T L A N E   O B I E K T Y   R A D I X"
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        frmObiekty.Show() : frmAstrolog.Show()
    End Sub

    Private Sub cmdZakres_Click(sender As System.Object, e As System.EventArgs) Handles cmdZakres.Click
        zmianaZakresu = True
        frmAstrolog.Hide() : Me.Hide()
        ' spiszakresPam records the current spiszakres(0), which cancel puts back.
        frmZakres.Show() : spiszakresPam = spiszakres(0)
        tytuł = "U S T A W I E N I A   -   Z A K R E S   A S P E K T Ó W"
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        frmAstrolog.Show()
    End Sub

    Private Sub cmdKolorFormularza_Click(sender As System.Object, e As System.EventArgs) Handles cmdFormularz.Click
        ' zmianaFormy lets cancel restore kolform from kolFormPam.
        zmianaFormy = True
        frmAstrolog.Hide() : Me.Hide()
        tytuł = "KOLORYSTYKA FORMULARZY - WYBÓR WZORCA 1(2) LUB ZMIANA TŁA I TEKSTU WZORCA WŁASNEGO"
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        frmFormularz.Show() : frmAstrolog.Show()
    End Sub

    Private Sub cmdEkran_Click(sender As System.Object, e As System.EventArgs) Handles cmdEkran.Click
        zmianaKoloru = True
        frmAstrolog.Hide() : Me.Hide()
        ' tlo is displayed plus one, so tlo = 0 appears as "1".
        tytuł = "W Y B Ó R   K O L O R U   E K R A N U   -   A K T U A L N E   T Ł O   " & (tlo + 1).ToString
        frmAstrolog.Text = "ASTROLOG 5.5      " & tytuł
        frmBarwy.Show() : frmAstrolog.Show()
    End Sub

    Private Sub optDevisional_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDevisional.CheckedChanged
        ' Both Vedic options disable cboDashas and set zmianaWed, so a later cancel restores
        ' wedyjskie.txt and wed(1), wed(2) and wed(9).
        cboDashas.Enabled = False
        zmianaWed = True
    End Sub

    Private Sub optDasha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDasha.CheckedChanged
        cboDashas.Enabled = False
        zmianaWed = True
    End Sub

    Private Sub frmUstawienia_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The order of this array must match slots 0–6 of the kartaL/T/W/H/F arrays.
        Dim labelneUst As Control() = {lblHoroskop, panHoroskop, lblObliczenia, panObliczenia, lblFormularze, panForma, panPozostałe}
        forma = "Ustawienia"
        Me.Left = 0 : Me.Top = 0
        ' The form is anchored at 0,0 and sized to frmAstrolog minus 20 pixels in width and 43 in
        ' height.
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 43
        With Me
            ' With lupka on, the scales are relative to a 1190×667 base. For example, frmAstrolog
            ' at 1400×800 gives 1380×757, so skalaX ≈ 1.160 and skalaY ≈ 1.135, and skalaF takes
            ' the smaller value, ≈ 1.135. With lupka off, both scales are 1.
            If lupka = True Then
                skalaX = Me.Width / 1190
                skalaY = Me.Height / 667
                If skalaX > skalaY Then
                    skalaF = skalaY
                Else
                    skalaF = skalaX
                End If
            Else
                skalaX = 1 : skalaY = 1
            End If
            If blokuj And lupka = True Then
                ' With blokuj and lupka both on, the main form is made fully transparent, its
                ' Timer1 is started with wyrazOpa "startResize", and wczytajUstawLocal runs before
                ' the layout decisions below.
                wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
                wczytajUstawLocal()
            End If
            ' skalaFormy holds the lupka state of the last committed layout, so zmianaRozmiaru is
            ' True only when lupka has been toggled since then.
            zmianaRozmiaru = (lupka <> skalaFormy)
            ' With scales of exactly 1, lupka on and a toggle pending, the background is cleared
            ' and layout is skipped. A zero scale also skips layout. The second clause reduces to
            ' zmianaRozmiaru = False, so a resize without a pending lupka toggle never re-lays the
            ' form out here.
            If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
                .BackgroundImage = Nothing : Exit Sub
            ElseIf skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then
                Exit Sub
            End If
            ' A dark grey 64,64,64 background keeps its image; any other colour drops the image
            ' before relayout.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then
                .BackgroundImage = Nothing
            End If
            If blokuj = False Then
                ' Sizing panHoroskop, panObliczenia and the other containers raises their Resize
                ' handlers, which read skalaX/skalaY, so the scales must be computed first. Font
                ' size follows skalaY alone; e.g. kartaF 10 with skalaY 1.135 gives 11.35.
                For a2 = 0 To 6
                    labelneUst(a2).Left = kartaL(a2) * skalaX
                    labelneUst(a2).Top = kartaT(a2) * skalaY
                    labelneUst(a2).Width = kartaW(a2) * skalaX
                    labelneUst(a2).Height = kartaH(a2) * skalaY
                    labelneUst(a2).Font = New Font(labelneUst(a2).Font.Name, kartaF(a2) * skalaY, labelneUst(a2).Font.Style, labelneUst(a2).Font.Unit)
                Next
            End If
            ' niebo5 is put back only when both scales are 1 or both exceed 1, and wejscie is
            ' False.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And _
                            ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then
                .BackgroundImage = My.Resources.niebo5
            End If
            ' The layout is committed only in those same cases. If one scale is below 1, e.g.
            ' skalaX 0.95, skalaFormy stays unchanged, so the next Resize still sees a pending
            ' toggle and lays out again.
            If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
                zmianaRozmiaru = False : skalaFormy = lupka
            End If
        End With
    End Sub

    Private Sub panHoroskop_Resize(sender As Object, e As System.EventArgs) Handles panHoroskop.Resize
        ' Uses slots 7–25. This handler runs when frmUstawienia_Resize sizes panHoroskop, and in
        ' turn it sizes fraDomy, fraBiegun, fraStopnie and fraStylWed, whose own handlers then
        ' run.
        Dim labele7niebo As Control() = {fraDomy, lblKolorystyka, picWybór, lblWybór, cmdEkran, picAspekty, fraBiegun, chkAspektyDomy, chkDomyTran, chkLinieAsp, chkWycinanie, lblObiekty, picObiekty, cmdObiekty, lblZakres, picZakres, cmdZakres, fraStopnie, fraStylWed}
        With Me
            If blokuj = False Then
                For a2 = 0 To 18
                    labele7niebo(a2).Left = kartaL(a2 + 7) * skalaX
                    labele7niebo(a2).Top = kartaT(a2 + 7) * skalaY
                    ' Items 11 and 14 are lblObiekty and lblZakres, whose width follows skalaY.
                    ' For example, kartaW 100 with skalaX 1.160 and skalaY 1.135 gives 113 instead
                    ' of 116.
                    If a2 = 11 Or a2 = 14 Then
                        labele7niebo(a2).Width = kartaW(a2 + 7) * skalaY
                    Else
                        labele7niebo(a2).Width = kartaW(a2 + 7) * skalaX
                    End If
                    labele7niebo(a2).Height = kartaH(a2 + 7) * skalaY
                    labele7niebo(a2).Font = New Font(labele7niebo(a2).Font.Name, kartaF(a2 + 7) * skalaY, labele7niebo(a2).Font.Style, labele7niebo(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraWładztwo_Resize(sender As Object, e As System.EventArgs) Handles fraWładztwo.Resize
        ' Uses slots 94–97. fraWładztwo itself is placed from slot 62 by panObliczenia_Resize.
        Dim labele94niebo As Control() = {optPojedyncze, optPodwojne, optTradycyjne, optDefiniowane}
        With Me
            If blokuj = False Then
                For a2 = 0 To 3
                    labele94niebo(a2).Left = kartaL(a2 + 94) * skalaX
                    labele94niebo(a2).Top = kartaT(a2 + 94) * skalaY
                    labele94niebo(a2).Width = kartaW(a2 + 94) * skalaX
                    labele94niebo(a2).Height = kartaH(a2 + 94) * skalaY
                    labele94niebo(a2).Font = New Font(labele94niebo(a2).Font.Name, kartaF(a2 + 94) * skalaY, labele94niebo(a2).Font.Style, labele94niebo(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraDomy_Resize(sender As Object, e As System.EventArgs) Handles fraDomy.Resize
        ' Uses slots 26–35 for the house-system buttons.
        Dim labeledomy As Control() = {optPlacidus, optKoch, optAlcabitius, optRegiomontanus, optPorfiriusz, optCampanus, optTopocentryczne, optOdAsc, optOdMC, optCałoznakowe}
        With Me
            If blokuj = False Then
                For a2 = 0 To 9
                    labeledomy(a2).Left = kartaL(a2 + 26) * skalaX
                    labeledomy(a2).Top = kartaT(a2 + 26) * skalaY
                    labeledomy(a2).Width = kartaW(a2 + 26) * skalaX
                    labeledomy(a2).Height = kartaH(a2 + 26) * skalaY
                    labeledomy(a2).Font = New Font(labeledomy(a2).Font.Name, kartaF(a2 + 26) * skalaY, labeledomy(a2).Font.Style, labeledomy(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraBiegun_Resize(sender As Object, e As System.EventArgs) Handles fraBiegun.Resize
        ' Uses slots 36–40.
        Dim labelebiegun As Control() = {optRegiomontanusKolo, optOdAscKolo, optOdMCKolo, optCałoznakoweKolo, optBezDomów}
        With Me
            If blokuj = False Then
                For a2 = 0 To 4
                    labelebiegun(a2).Left = kartaL(a2 + 36) * skalaX
                    labelebiegun(a2).Top = kartaT(a2 + 36) * skalaY
                    labelebiegun(a2).Width = kartaW(a2 + 36) * skalaX
                    labelebiegun(a2).Height = kartaH(a2 + 36) * skalaY
                    labelebiegun(a2).Font = New Font(labelebiegun(a2).Font.Name, kartaF(a2 + 36) * skalaY, labelebiegun(a2).Font.Style, labelebiegun(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraStopnie_Resize(sender As Object, e As System.EventArgs) Handles fraStopnie.Resize
        ' Uses slots 41–43.
        Dim labelestopnie As Control() = {optMyszLeon, optMyszSabian, optMyszNie}
        With Me
            If blokuj = False Then
                For a2 = 0 To 2
                    labelestopnie(a2).Left = kartaL(a2 + 41) * skalaX
                    labelestopnie(a2).Top = kartaT(a2 + 41) * skalaY
                    labelestopnie(a2).Width = kartaW(a2 + 41) * skalaX
                    labelestopnie(a2).Height = kartaH(a2 + 41) * skalaY
                    labelestopnie(a2).Font = New Font(labelestopnie(a2).Font.Name, kartaF(a2 + 41) * skalaY, labelestopnie(a2).Font.Style, labelestopnie(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraStylWed_Resize(sender As Object, e As System.EventArgs) Handles fraStylWed.Resize
        ' Uses slots 44–45.
        Dim labelewed As Control() = {optN, optS}
        With Me
            If blokuj = False Then
                For a2 = 0 To 1
                    labelewed(a2).Left = kartaL(a2 + 44) * skalaX
                    labelewed(a2).Top = kartaT(a2 + 44) * skalaY
                    labelewed(a2).Width = kartaW(a2 + 44) * skalaX
                    labelewed(a2).Height = kartaH(a2 + 44) * skalaY
                    labelewed(a2).Font = New Font(labelewed(a2).Font.Name, kartaF(a2 + 44) * skalaY, labelewed(a2).Font.Style, labelewed(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub panObliczenia_Resize(sender As Object, e As System.EventArgs) Handles panObliczenia.Resize
        ' Uses slots 46–62. Several entries are frames whose own Resize handlers then place their
        ' children from later slots.
        Dim labele46forma As Control() = {fraZodiak, fraWezel, fraTermy, fraCzasObliczen, fraCzasMiejscowy,
                                         chkGodzinaPlanetarna, chkSygnif, fraBiegJalowy, fraProgPryKlucz,
                                         fraŁuk, FraProgSekTer, fraArabskie, fraBiodynamika,
                                         fraObliczeniaWedyjskie, chkOOB, chkAntiscia, fraWładztwo}
        With Me
            If blokuj = False Then
                For a2 = 0 To 16
                    labele46forma(a2).Left = kartaL(a2 + 46) * skalaX
                    labele46forma(a2).Top = kartaT(a2 + 46) * skalaY
                    labele46forma(a2).Width = kartaW(a2 + 46) * skalaX
                    labele46forma(a2).Height = kartaH(a2 + 46) * skalaY
                    labele46forma(a2).Font = New Font(labele46forma(a2).Font.Name, kartaF(a2 + 46) * skalaY, labele46forma(a2).Font.Style, labele46forma(a2).Font.Unit)
                Next
                ' With lupka on, chkSygnif takes the already scaled width of chkGodzinaPlanetarna,
                ' overriding the width it just got from slot 52.
                If lupka Then chkSygnif.Width = chkGodzinaPlanetarna.Width
            End If
        End With
    End Sub

    Private Sub fraZodiak_Resize(sender As Object, e As System.EventArgs) Handles fraZodiak.Resize
        ' Uses slots 63–65, including cboAyanamsa.
        Dim labelestyl As Control() = {optTropikalny, optSyderyczny, cboAyanamsa}
        With Me
            If blokuj = False Then
                For a2 = 0 To 2
                    labelestyl(a2).Left = kartaL(a2 + 63) * skalaX
                    labelestyl(a2).Top = kartaT(a2 + 63) * skalaY
                    labelestyl(a2).Width = kartaW(a2 + 63) * skalaX
                    labelestyl(a2).Height = kartaH(a2 + 63) * skalaY
                    labelestyl(a2).Font = New Font(labelestyl(a2).Font.Name, kartaF(a2 + 63) * skalaY, labelestyl(a2).Font.Style, labelestyl(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraWezel_Resize(sender As Object, e As System.EventArgs) Handles fraWezel.Resize
        ' Uses slots 66–67.
        Dim labelewezel As Control() = {optWezełSredni, optWezełPrawdziwy}
        With Me
            If blokuj = False Then
                For a2 = 0 To 1
                    labelewezel(a2).Left = kartaL(a2 + 66) * skalaX
                    labelewezel(a2).Top = kartaT(a2 + 66) * skalaY
                    labelewezel(a2).Width = kartaW(a2 + 66) * skalaX
                    labelewezel(a2).Height = kartaH(a2 + 66) * skalaY
                    labelewezel(a2).Font = New Font(labelewezel(a2).Font.Name, kartaF(a2 + 66) * skalaY, labelewezel(a2).Font.Style, labelewezel(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraTermy_Resize(sender As Object, e As System.EventArgs) Handles fraTermy.Resize
        ' Uses slots 68–69.
        Dim labeletermy As Control() = {optEgipskie, optPtolemejskie}
        With Me
            If blokuj = False Then
                For a2 = 0 To 1
                    labeletermy(a2).Left = kartaL(a2 + 68) * skalaX
                    labeletermy(a2).Top = kartaT(a2 + 68) * skalaY
                    labeletermy(a2).Width = kartaW(a2 + 68) * skalaX
                    labeletermy(a2).Height = kartaH(a2 + 68) * skalaY
                    labeletermy(a2).Font = New Font(labeletermy(a2).Font.Name, kartaF(a2 + 68) * skalaY, labeletermy(a2).Font.Style, labeletermy(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraCzasObliczen_Resize(sender As Object, e As System.EventArgs) Handles fraCzasObliczen.Resize
        ' Places a single control from slot 70, so no loop is needed.
        Dim labeleCzas As Control() = {chkSekundy}
        With Me
            If blokuj = False Then
                labeleCzas(0).Left = kartaL(70) * skalaX
                labeleCzas(0).Top = kartaT(70) * skalaY
                labeleCzas(0).Width = kartaW(70) * skalaX
                labeleCzas(0).Height = kartaH(70) * skalaY
                labeleCzas(0).Font = New Font(labeleCzas(0).Font.Name, kartaF(70) * skalaY, labeleCzas(0).Font.Style, labeleCzas(0).Font.Unit)
            End If
        End With
    End Sub

    Private Sub fraCzasMiejscowy_Resize(sender As Object, e As System.EventArgs) Handles fraCzasMiejscowy.Resize
        ' Uses slots 71–72.
        Dim labeleCzasMiejsc As Control() = {optSredni, optPrawdziwy}
        With Me
            If blokuj = False Then
                For a2 = 0 To 1
                    labeleCzasMiejsc(a2).Left = kartaL(a2 + 71) * skalaX
                    labeleCzasMiejsc(a2).Top = kartaT(a2 + 71) * skalaY
                    labeleCzasMiejsc(a2).Width = kartaW(a2 + 71) * skalaX
                    labeleCzasMiejsc(a2).Height = kartaH(a2 + 71) * skalaY
                    labeleCzasMiejsc(a2).Font = New Font(labeleCzasMiejsc(a2).Font.Name, kartaF(a2 + 71) * skalaY, labeleCzasMiejsc(a2).Font.Style, labeleCzasMiejsc(a2).Font.Unit)
                Next
            End If
        End With
    End Sub

    Private Sub fraBiegJalowy_Resize(sender As Object, e As System.EventArgs) Handles fraBiegJalowy.Resize
        ' Uses slots 73–75, including cboJalowy.
        Dim labeljalowy As Control() = {optJalowyNie, optJalowyTak, cboJalowy}
        With Me
            If blokuj = False Then
                For a2 = 0 To 2
                    labeljalowy(a2).Left = kartaL(a2 + 73) * skalaX
                    labeljalowy(a2).Top = kartaT(a2 + 73) * skalaY
                    labeljalowy(a2).Width = kartaW(a2 + 73) * skalaX
                    labeljalowy(a2).Height = kartaH(a2 + 73) * skalaY
                    labeljalowy(a2).Font = New Font(labeljalowy(a2).Font.Name, kartaF(a2 + 73) * skalaY, labeljalowy(a2).Font.Style, labeljalowy(a2).Font.Unit)
                Next
            End If
        End With
    End Sub
End Class
