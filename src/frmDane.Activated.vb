' Keeps the data-entry form and the shared chart state in step. On activation it picks the
' harmonic layout ("Daneharm") or the plain one ("Dane") from horoskop, sizes the main window and
' itself, and works out the scale factors. It then copies the date, time, house system and city
' coordinates from the controls into the shared variables y, m, d, g, f, skd, lm and bm. Memory
' slots A, B and C are saved into the *har backup arrays when the harmonic layout opens and are
' put back when the plain one returns. The time picker's ValueChanged compares each new value with
' the stored g, f and skd to detect a one-step spin, so those variables must hold the last time
' shown.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form
    Public Sub frmDane_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        Me.Left = 0
        Me.Top = 0

        ' tetetka holds tetetkazap only while this handler runs; the last line of the handler
        ' clears it again.
        If tetetkazap <> Nothing Then tetetka = tetetkazap Else tetetka = Nothing

        ' "okresharmon" does not begin with "harmon", so it needs its own 11-character test to get
        ' the harmonic layout.
        If Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon" Then Deklar.forma = "Daneharm" Else forma = "Dane"

        If Not lupka Then
            ' A VB True converts to -1, so the harmonic layout widens the main window to 1010 +
            ' 200 = 1210 and raises it to 710 + 28 = 738. The plain layout keeps 1010 x 710.
            frmAstrolog.Width = 1010 - 200 * (forma = "Daneharm")
            frmAstrolog.Height = 710 - 28 * (forma = "Daneharm")
        End If
        Me.Width = frmAstrolog.Width - 20
        ' In the harmonic layout the form loses a further 28, so 738 - 43 - 28 = 667. That is the
        ' same 667 as in the plain layout (710 - 43), which makes skalaY exactly 1 at base size.
        Me.Height = frmAstrolog.Height - 43 + 28 * (forma = "Daneharm")
        panHarmoniczne.Visible = forma = "Daneharm"
        frmAstrolog.menuHarmon.Visible = forma = "Daneharm"
        ' At base size the form width is 990 (plain) or 1190 (harmonic), so skalaX is 1 in both
        ' layouts. skalaF takes the smaller of the two factors so that scaled controls fit both
        ' ways.
        skalaX = Me.Width / (990 - 200 * (forma = "Daneharm"))
        skalaY = Me.Height / 667
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        wczytajDaneLocal()
        If tetkazap <> Nothing And txtMiasto.Text <> Nothing And txtStrefa.Text <> Nothing Then
            tetka = tetkazap
            sc = txtStrefa.Text
        End If
        kal = chkKalendarz.Checked
        ' Entries whose daneImie begins with "Kontakt" hide the date, time and weekday pickers.
        Data.Visible = Strings.Left(daneImie, 7) <> "Kontakt"
        Czas.Visible = Strings.Left(daneImie, 7) <> "Kontakt"
        ' The time picker is 88 units wide, or 88 + 30 = 118 when seconds are counted, both times
        ' skalaX.
        Czas.Width = (88 - 30 * liczSekundy) * skalaX
        If liczSekundy Then Czas.CustomFormat = " HH:mm:ss" Else Czas.CustomFormat = " HH:mm"
        DzienTygodnia.Visible = Strings.Left(daneImie, 7) <> "Kontakt"
        lblDzienTyg.Left = 495 * skalaX
        wyraz = cboMiasta.Text
        OkreslStan()

        ' The list of topic indexes is rebuilt from spistemat(1) to spistemat(spistem);
        ' spistemat(0) is the one shown as current.
        cboSpisy.Items.Clear()
        okinfo = 0
        nowemiasto = True
        For i As Byte = 1 To spistem
            cboSpisy.Items.Add(spistemat(i))
        Next i
        cboSpisy.Text = spistemat(0)
        ' The person list is emptied and osobyWczyt reset when the loaded base bazaWczyt(1)
        ' differs from bazka, when bazka is 0, or when konwersjaSpisu is set.
        If bazaWczyt(1) <> bazka Or bazka = 0 Or konwersjaSpisu Then
            osobyWczyt = 0
            cboOsoby.Items.Clear()
            cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & spistemat(0)
            konwersjaSpisu = Nothing
        End If
        If forma = "Daneharm" And Data.Text <> "" And Czas.Text <> "" Then
            cmdWykreslHoroskop.Focus()
        Else
            cboOsoby.Visible = True
            cboOsoby.Focus()
        End If
        zmiana = "n"
        If uniw = 1 Then
            lblCzas.Text = "czas rzeczywisty"
        ElseIf uniw = 0 Then
            lblCzas.Text = "czas efemerydalny"
        End If
        ' An empty house-system box falls back to the default sysd.
        If cboDomy.Text = "" Then sd = sysd Else sd = cboDomy.Text
        ustawJul = False
        ' These copies are the baseline that Czas_ValueChanged compares each new picker value
        ' against.
        y = Data.Value.Year
        m = Data.Value.Month
        d = Data.Value.Day
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
        DzienTygodnia.Value = Data.Value

        ' Longitude and latitude become signed decimal degrees. For example, 19 degrees 30 minutes
        ' W gives 19 + 30/60 = 19.5, then -19.5; south latitudes are negated the same way.
        If txtMiasto.Text <> Nothing And nieradixc <> "Projekt" Then
            mt = txtMiasto.Text
            ptw = txtPanstwo.Text
            l1m = txtDlugStopien.Text
            l2m = txtDlugMinuty.Text
            b1m = txtSzerStopien.Text
            b2m = txtSzerMinuty.Text
            lm = l1m + l2m / 60
            bm = b1m + b2m / 60
            If txtWE.Text = "W" Then lm = -lm
            If txtNS.Text = "S" Then bm = -bm
        Else
            ' With no city, or for a "Projekt" chart, tetkamiast is "0", and that is what tetka
            ' receives below.
            tetkamiast = "0"
        End If
        If optPolskie.Checked = True Then mpol = "p" Else mpol = "z"
        tetka = tetkamiast
        sc = Trim(txtStrefa.Text)

        ' The harmonic diagram button is disabled only for the "harmonpor" chart.
        cmdDiagramHarm.Enabled = horoskop <> "harmonpor"

        ' The house options map to bezdomh "h", "a" or "m", with sdh as the matching label. The
        ' same mapping runs in Deactivate, so the choice is read whenever the form gains or loses
        ' focus.
        If Strings.Left(horoskop, 6) = "harmon" And fraDomy.Enabled = True Then
            If fraDomy.Enabled = True Then
                If optBez.Checked = True Then
                    bezdomh = "h"
                    sdh = "Bez domów"
                ElseIf optAsc.Checked = True Then
                    bezdomh = "a"
                    sdh = "Domy równe od Asc"
                ElseIf optMC.Checked = True Then
                    bezdomh = "m"
                    sdh = "Domy równe od MC"
                End If
                If optRazy.Checked = True Then razy = "t" Else razy = "n"
            End If
            odkryj = ""
        End If

        ' The harmonic separator line follows the harmonic menu, which was set visible only for
        ' "Daneharm" above.
        linHarmoniczne.Visible = frmAstrolog.menuHarmon.Visible

        'Cofanie do wcześniejszych danych wprowadzonych w Pamięci w formach Daneharmon i Danepara
        If forma = "Daneharm" Then
            ' A backup whose first element is 0 counts as empty. A filled slot is saved only once,
            ' so positions already replaced by a harmonic chart do not overwrite the saved radix
            ' on a later activation.
            If Trim(txtPamiecA.Text) <> Nothing And sAhar(1) = 0 Then
                For i As Short = 1 To 18
                    sAhar(i) = sA(i)
                Next i
                For i As Short = 1 To 12
                    xAhar(i) = xA(i)
                Next i
                bezdomAhar = bezdomA
                imienazwAhar = imienazwA
                nazwisAhar = nazwisA
                osobaA1har = osobaA1
                osobaA2har = osobaA2
                osobaA3har = osobaA3
            End If
            If Trim(txtPamiecB.Text) <> Nothing And sBhar(1) = 0 Then
                For i As Short = 1 To 18
                    sBhar(i) = sB(i)
                Next i
                For i As Short = 1 To 12
                    xBhar(i) = xB(i)
                Next i
                bezdomBhar = bezdomB
                imienazwBhar = imienazwB
                nazwisBhar = nazwisB
                osobaB1har = osobaB1
                osobaB2har = osobaB2
                osobaB3har = osobaB3
            End If
            If Trim(txtPamiecC.Text) <> Nothing And sChar(1) = 0 Then
                For i As Short = 1 To 18
                    ' Slot C keeps its working data in s3, xx3 and bezdom3 rather than in names
                    ' ending in C.
                    sChar(i) = s3(i)
                Next i
                For i As Short = 1 To 12
                    xChar(i) = xx3(i)
                Next i
                bezdomChar = bezdom3
                imienazwChar = imienazw3
                nazwisChar = nazwis3
                osobaC1har = osobaC1
                osobaC2har = osobaC2
                osobaC3har = osobaC3
            End If
        Else
            'Przesyłanie do pamięci danych ostatnio wprowadzonych w formach DANE (bez aspektów)
            If Trim(txtPamiecA.Text) <> Nothing And sAhar(1) > 0 Then
                For i As Short = 1 To 18
                    sA(i) = sAhar(i)
                    sAhar(i) = 0
                Next i
                For i As Short = 1 To 12
                    xA(i) = xAhar(i)
                    xAhar(i) = 0
                Next i
                bezdomA = bezdomAhar
            End If
            If Trim(txtPamiecB.Text) <> Nothing And sBhar(1) > 0 Then
                For i As Short = 1 To 18
                    sB(i) = sBhar(i)
                    sBhar(i) = 0
                Next i
                For i As Short = 1 To 12
                    xB(i) = xBhar(i)
                    xBhar(i) = 0
                Next i
                bezdomB = bezdomBhar
            End If
            If Trim(txtPamiecC.Text) <> Nothing And sChar(1) > 0 Then
                For i As Short = 1 To 18
                    s3(i) = sChar(i)
                    sChar(i) = 0
                Next i
                For i As Short = 1 To 12
                    xx3(i) = xChar(i)
                    xChar(i) = 0
                Next i
                bezdom3 = bezdomChar
            End If
        End If
        ' wyraz carried cboMiasta.Text for the calls made during activation and is cleared with
        ' tetetka here.
        wyraz = Nothing
        tetetka = Nothing
    End Sub
    ''' <summary>
    ''' Leaving the form captures the harmonic house settings so they survive while another window
    ''' is active.
    ''' </summary>
    Private Sub frmDane_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        If Strings.Left(horoskop, 6) = "harmon" And fraDomy.Enabled = True Then
            If optBez.Checked = True Then
                bezdomh = "h"
                sdh = "Bez domów"
            ElseIf optAsc.Checked = True Then
                bezdomh = "a"
                sdh = "Domy równe od Asc"
            ElseIf optMC.Checked = True Then
                bezdomh = "m"
                sdh = "Domy równe od MC"
            End If
            If optRazy.Checked = True Then razy = "t" Else razy = "n"
        End If
        skalaFormy = lupka

    End Sub
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        MdiParent = frmAstrolog
    End Sub
    Private Sub frmDane_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        MdiParent = frmAstrolog

        ' This is the same layout test as in Activated, so panHarmoniczne is correct before the
        ' first activation.
        If Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon" Then Deklar.forma = "Daneharm" Else forma = "Dane"
        panHarmoniczne.Visible = forma = "Daneharm"

        skalaFormy = lupka

        ' Memory-slot controls take wybranaPamiec, person controls take wybraneDane, and city
        ' controls take wybraneMiasta.
        If wybraneTlo = System.Drawing.Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = System.Drawing.Color.FromArgb(16, 16, 32)
        fraPamiec.BackColor = wybranaPamiec
        lblPamiec.BackColor = wybranaPamiec
        txtPamiecA.BackColor = wybranaPamiec
        txtPamiecB.BackColor = wybranaPamiec
        txtPamiecC.BackColor = wybranaPamiec
        txtPamiecA.ForeColor = wybranaPamiec_tekst
        txtPamiecB.ForeColor = wybranaPamiec_tekst
        txtPamiecC.ForeColor = wybranaPamiec_tekst
        optPamiecA.BackColor = wybranaPamiec
        optPamiecB.BackColor = wybranaPamiec
        optPamiecC.BackColor = wybranaPamiec
        optPamiecA.ForeColor = wybranaPamiec_tekst
        optPamiecB.ForeColor = wybranaPamiec_tekst
        optPamiecC.ForeColor = wybranaPamiec_tekst
        txtKomentarz.BackColor = wybraneDane
        txtImie.BackColor = wybraneDane
        txtNazwisko.BackColor = wybraneDane
        txtPlec.BackColor = wybraneDane
        cboDomy.BackColor = wybraneDane
        cboSpisy.BackColor = wybraneDane
        cmdNowaOsoba.BackColor = wybraneDane
        cmdZapiszOsobe.BackColor = wybraneDane
        cmdUsunOsobe.BackColor = wybraneDane
        cboOsoby.BackColor = wybraneDane
        cboBiezacaPamiec.BackColor = wybraneDane
        txtMiasto.BackColor = wybraneMiasta
        txtPanstwo.BackColor = wybraneMiasta
        txtDlugStopien.BackColor = wybraneMiasta
        txtDlugMinuty.BackColor = wybraneMiasta
        txtWE.BackColor = wybraneMiasta
        txtSzerStopien.BackColor = wybraneMiasta
        txtSzerMinuty.BackColor = wybraneMiasta
        txtNS.BackColor = wybraneMiasta
        txtStrefa.BackColor = wybraneMiasta
        txtTablica.BackColor = wybraneMiasta
        lblSepDlugStopien.BackColor = wybraneMiasta
        lblSepDlugMinuty.BackColor = wybraneMiasta
        lblSepSzerStopien.BackColor = wybraneMiasta
        lblSepSzerMinuty.BackColor = wybraneMiasta
        cmdNoweMiasto.BackColor = wybraneMiasta
        cmdZapiszMiasto.BackColor = wybraneMiasta
        cmdUsunMiasto.BackColor = wybraneMiasta
        txtCzasStrefowy.BackColor = wybraneMiasta
        optPolskie.BackColor = wybraneMiasta
        cboMiasta.BackColor = wybraneMiasta
        cboTown.BackColor = wybraneMiasta
        cboTowns.BackColor = wybraneMiasta
        lblStopnie.BackColor = wybraneDane
        lblMinuty.BackColor = wybraneDane
        txtHarmon1.BackColor = wybraneDane
        txtHarmon2.BackColor = wybraneDane

        ' Default harmonic settings: harmonic 2, razy "t", and an orb of 1 degree 30 minutes,
        ' which orb1 and orb2 mirror.
        har = 2
        txtHarmon1.Value = har
        razy = "t"
        lblStopnie.Value = 1
        orb1 = 1
        lblMinuty.Value = 30
        orb2 = 30
        kontA = 0
        kontB = 0
        kontC = 0
        ' nom starts at 0, which Czas_ValueChanged treats as unset and turns into 1 on the first
        ' change.
        nom = 0
        kal = True
        chkKalendarz.Checked = kal

        m = 0
        Data.Visible = True
        Data.Value = Now
        Czas.Visible = True
        Czas.Value = Now
        DzienTygodnia.Visible = True
        DzienTygodnia.Value = Now
        cityWczyt(1) = 0

        schowajOsobe()
        schowajMiasto()
        If uniw = 1 Then lblCzas.Text = "czas rzeczywisty" Else lblCzas.Text = "czas efemerydalny"
        lblData.Text = "data gregoriańska"
        ' The city option shown decides which combo is visible (Polish cboMiasta, or foreign
        ' cboTown and cboTowns) and sets mpol to "p" or "z". The unselected option gets a fixed
        ' OLE system colour.
        If optPolskie.Checked = True Then
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False
            mpol = "p"
        Else
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            mpol = "z"
        End If
        cboBiezacaPamiec.Visible = True
        spb = 0

    End Sub


    ''' <summary>
    ''' The weekday picker drives Data only when ojciec is "dane" or empty.
    ''' </summary>
    Private Sub DzienTygodnia_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DzienTygodnia.ValueChanged
        If ojciec <> "dane" And ojciec <> "" Then Exit Sub
        Data.Value = DzienTygodnia.Value
    End Sub
    ''' <summary>
    ''' Only digits, Enter (13) and Backspace (8) pass. Any other key shows a warning and is
    ''' swallowed by turning it into 0 and setting Handled. znakczas is set to "key" on every key
    ''' press.
    ''' </summary>
    Private Sub Czas_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Czas.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie czasu w formularzu danych")
                KeyAscii = 0
            End If
        End If
        znakczas = "key"
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Leaving the picker refreshes g, f and skd, so a typed time becomes the new baseline.
    ''' </summary>
    Private Sub Czas_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Czas.Leave
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy = True Then skd = Czas.Value.Second Else skd = 0
    End Sub

    ''' <summary>
    ''' Nothing happens when the calendar is off, when nom is 2, or when ojciec is neither "dane"
    ''' nor empty.
    ''' </summary>
    Private Sub Czas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Czas.ValueChanged
        If Not kal Then Exit Sub
        If nom = 2 Or (ojciec <> "dane" And ojciec <> "") Then Exit Sub
        If nom = Nothing Then nom = 1
        ' Hour is tested before minute and seconds, and steps up before steps down. For example,
        ' with g = 10 and f = 15, spinning the minute to 16 fails the hour test (10 is not 11) and
        ' matches f + 1, so dataznak is "f" and następny runs. The wrap cases 23 to 0 and 59 to 0
        ' count as one step up.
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

        ' The new value becomes the baseline for the next comparison.
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then skd = Czas.Value.Second Else skd = 0
        ' "Bez domów" is kept only at 12:00. Any other time switches back to sysd and sets bezdom
        ' to "n".
        If cboDomy.Text = "Bez domów" And (g <> 12 Or f <> 0) Then bezdom = "n" : cboDomy.Text = sysd
        ' sctab keeps the zone as it was before sprawdzZmianeStrefy runs.
        If nom = 1 Then
            sctab = sc
            sprawdzDate()
            sprawdzZmianeStrefy()
        End If
        If optPolskie.Checked Then cboMiasta.Focus() Else cboTowns.Focus()

    End Sub


    ''' <summary>
    ''' The button caption names the slot, A, B or C, whose option is checked. The event raised when
    ''' the previous option unchecks changes nothing.
    ''' </summary>
    Private Sub optPamiecA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPamiecA.CheckedChanged
        If optPamiecA.Checked = True Then
            cmdWprowadzDane.Text = "Wprowadź dane A"
        End If
    End Sub
    Private Sub optPamiecB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPamiecB.CheckedChanged
        If optPamiecB.Checked = True Then
            cmdWprowadzDane.Text = "Wprowadź dane B"
        End If
    End Sub
    Private Sub optPamiecC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPamiecC.CheckedChanged
        If optPamiecC.Checked = True Then
            cmdWprowadzDane.Text = "Wprowadź dane C"
        End If
    End Sub

    Private Sub txtDlugStopien_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Enter never types a character. With no degrees entered it warns and keeps focus here;
        ' otherwise it moves on to the minutes box.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            KeyAscii = 0
            If txtDlugStopien.Text = Nothing Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.Focus()
            Else
                txtDlugMinuty.Focus()
            End If
        Else
            If KeyAscii <> 8 Then
                If KeyAscii < 48 Or KeyAscii > 57 Then
                    MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                ElseIf Len(txtDlugStopien.Text) = 2 - (optZagraniczne.Checked = True) And KeyAscii <> 8 Then
                    KeyAscii = 0
                End If
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Opening the current-memory list sets spis2 to "bieżący".
    ''' </summary>
    Private Sub cboBiezacaPamiec_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBiezacaPamiec.DropDown
        spis2 = "bieżący"
    End Sub

End Class
