' Keeps the colours, flags and dates of the planet options form in step with its controls, and
' rescales its layout to the main window. Each option or frame event paints its control Color.Gold
' when checked or enabled and wybraneTlo_tekst otherwise, while storing the choice in shared
' fields such as helio, ew, cww, iws and stopnie. Several handlers call UstawFramki once that
' state has changed. The two date pickers DzienTygodnia and Data write into each other, with
' blokdat keeping that exchange from looping. frmPlanety_Resize scales 23 frames and buttons from
' the kartaL/T/W/H/F arrays, and each frame's own Resize handler then places its inner options
' from fixed design coordinates times skalaX and skalaY.
Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colour rule used throughout: a checked option is drawn in gold, an unchecked one in the
    ''' colour held in wybraneTlo_tekst.
    ''' </summary>
    Private Sub optPlanetaRadix_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPlanetaRadix.CheckedChanged
        If optPlanetaRadix.Checked Then optPlanetaRadix.ForeColor = Color.Gold Else optPlanetaRadix.ForeColor = wybraneTlo_tekst
    End Sub

    Private Sub optWierzcholekDomu_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optWierzcholekDomu.CheckedChanged
        If optWierzcholekDomu.Checked Then optWierzcholekDomu.ForeColor = Color.Gold Else optWierzcholekDomu.ForeColor = wybraneTlo_tekst
    End Sub

    Private Sub optPunktEkliptyki_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPunktEkliptyki.CheckedChanged
        If optPunktEkliptyki.Checked Then optPunktEkliptyki.ForeColor = Color.Gold Else optPunktEkliptyki.ForeColor = wybraneTlo_tekst
        ' The frame caption is set to gold whether the option was checked or cleared.
        fraPunktEkliptyki.ForeColor = Color.Gold
    End Sub

    Private Sub fraPunktEkliptyki_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles fraPunktEkliptyki.EnabledChanged
        If fraPunktEkliptyki.Enabled Then
            fraPunktEkliptyki.ForeColor = Color.Gold
        Else
            fraPunktEkliptyki.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ''' <summary>
    ''' Both options are first reset to the normal colour, so at most one of them ends up gold, and
    ''' only while the frame is enabled.
    ''' </summary>
    Private Sub fraPozycje_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles fraPozycje.EnabledChanged
        optGeocentryczne.ForeColor = wybraneTlo_tekst
        optHeliocentryczne.ForeColor = wybraneTlo_tekst
        If fraPozycje.Enabled Then
            fraPozycje.ForeColor = Color.Gold
            If optGeocentryczne.Checked Then
                optGeocentryczne.ForeColor = Color.Gold
            ElseIf optHeliocentryczne.Checked Then
                optHeliocentryczne.ForeColor = Color.Gold
            End If
        Else
            fraPozycje.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ''' <summary>
    ''' The geocentric and heliocentric handlers share the same colour logic, so whichever of the
    ''' pair raises the event, the colours match the current state. helio is True whenever
    ''' geocentric is not checked, and UstawFramki runs only after helio has been updated.
    ''' </summary>
    Private Sub optGeocentryczne_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optGeocentryczne.CheckedChanged
        If optGeocentryczne.Checked Then
            optGeocentryczne.ForeColor = Color.Gold
            optHeliocentryczne.ForeColor = wybraneTlo_tekst
        ElseIf optHeliocentryczne.Checked Then
            optHeliocentryczne.ForeColor = Color.Gold
            optGeocentryczne.ForeColor = wybraneTlo_tekst
        End If
        If optGeocentryczne.Checked Then
            helio = False
        Else
            helio = True
        End If
        UstawFramki()
    End Sub

    Private Sub fraAspektyGraficzne_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles fraAspektyGraficzne.EnabledChanged
        ' Gold requires both the frame to be enabled and the box to be checked; otherwise the
        ' normal colour is used.
        If fraAspektyGraficzne.Enabled And chkPol.Checked Then
            chkPol.ForeColor = Color.Gold
        Else
            chkPol.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub chkPol_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPol.CheckedChanged
        If chkPol.Checked Then chkPol.ForeColor = Color.Gold Else chkPol.ForeColor = wybraneTlo_tekst
        ' The choice is stored as the one-letter flag "t" or "n" in ew.
        If chkPol.Checked Then ew = "t" Else ew = "n"
    End Sub

    Private Sub chkPolowa_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPolowa.CheckedChanged
        If chkPolowa.Checked Then chkPolowa.ForeColor = Color.Gold Else chkPolowa.ForeColor = wybraneTlo_tekst
        ' Valid only together with the monthly or yearly option. Otherwise the box beeps and
        ' clears itself; that assignment re-enters this handler, which repaints the box in the
        ' normal colour and sets cww to "n", so the outer call must exit before reaching the
        ' assignment below.
        If chkPolowa.Checked And optMiesięczny.Checked = False And optRoczny.Checked = False Then
            Beep()
            chkPolowa.Checked = False
            Exit Sub
        End If
        If chkPolowa.Checked Then cww = "t" Else cww = "n"
    End Sub

    Private Sub fraZakresCzasu_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles fraZakresCzasu.EnabledChanged
        ' Both options are reset first; when the frame is disabled, neither stays gold.
        optLataZycia.ForeColor = wybraneTlo_tekst
        optOkresCzasu.ForeColor = wybraneTlo_tekst
        If fraZakresCzasu.Enabled Then
            If optLataZycia.Checked Then
                optLataZycia.ForeColor = Color.Gold
            ElseIf optOkresCzasu.Checked Then
                optOkresCzasu.ForeColor = Color.Gold
            End If
        End If
    End Sub

    Private Sub optOkresCzasu_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optOkresCzasu.CheckedChanged
        ' The date frame is shown only while this option is checked.
        fraData.Visible = optOkresCzasu.Checked

        If optOkresCzasu.Checked Then
            optOkresCzasu.ForeColor = Color.Gold
        Else
            optOkresCzasu.ForeColor = wybraneTlo_tekst
        End If
        UstawFramki()
    End Sub

    Private Sub optHeliocentryczne_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optHeliocentryczne.CheckedChanged
        If optGeocentryczne.Checked Then
            optGeocentryczne.ForeColor = Color.Gold
            optHeliocentryczne.ForeColor = wybraneTlo_tekst
        ElseIf optHeliocentryczne.Checked Then
            optHeliocentryczne.ForeColor = Color.Gold
            optGeocentryczne.ForeColor = wybraneTlo_tekst
        End If
        If optHeliocentryczne.Checked Then
            helio = True
        Else
            helio = False
        End If
        UstawFramki()
    End Sub

    ''' <summary>
    ''' Computes iws by repeatedly adding the digits of the date string formed from year (sign
    ''' dropped), month and day. For example 1985, 7, 14 gives "1985714", whose digits sum to 35;
    ''' Str(35) is " 35", length 3, so the loop adds 5 + 3 = 8, and " 8" has length 2, which stops
    ''' it.
    ''' </summary>
    Private Sub optIndywidualny_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optIndywidualny.CheckedChanged
        optIndywidualny.ForeColor = Color.Gold
        optJednostkowy.ForeColor = wybraneTlo_tekst : optInny.ForeColor = wybraneTlo_tekst
        iws = 0
        dataur = Trim(Str(Math.Abs(yyA))) & Trim(Str(mmA)) & Trim(Str(ddA))
        For j As Byte = 1 To Len(dataur)
            iws = iws + CSng(Mid(dataur, j, 1))
        Next
        ' Str puts a leading space before a positive number, so a length above 2 means two or more
        ' digits; the loop adds the last character to the second one, which is the first digit.
        Do While Len(Str(iws)) > 2
            iws = CSng(Strings.Right(Str(iws), 1)) + CSng(Mid(Str(iws), 2, 1))
        Loop
        ' Writing Value raises txtWektor_ValueChanged, which copies the value back into iws; the
        ' box is then locked so the computed value cannot be edited.
        txtWektor.Value = iws
        txtWektor.Enabled = False
    End Sub

    Private Sub optJednostkowy_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optJednostkowy.CheckedChanged
        optJednostkowy.ForeColor = Color.Gold
        optIndywidualny.ForeColor = wybraneTlo_tekst : optInny.ForeColor = wybraneTlo_tekst
        ' The unit option fixes iws at 1 and locks the box as well.
        iws = 1
        txtWektor.Value = iws
        txtWektor.Enabled = False
    End Sub

    Private Sub optInny_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optInny.CheckedChanged
        optInny.ForeColor = Color.Gold
        optJednostkowy.ForeColor = wybraneTlo_tekst : optIndywidualny.ForeColor = wybraneTlo_tekst
        ' Shows the current iws and unlocks the box; from here on each edit reaches iws through
        ' txtWektor_ValueChanged.
        txtWektor.Value = iws
        txtWektor.Enabled = True
    End Sub

    Private Sub txtWektor_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtWektor.ValueChanged
        iws = txtWektor.Value
    End Sub

    ''' <summary>
    ''' One handler serves the radio pair, since it fires both when the graphic option is checked
    ''' and when it is cleared; the colours follow whichever option is checked afterwards.
    ''' </summary>
    Private Sub optPrezentacjaGraficzna_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPrezentacjaGraficzna.CheckedChanged
        UstawFramki()
        If optPrezentacjaTabelaryczna.Checked Then
            optPrezentacjaTabelaryczna.ForeColor = Color.Gold
            optPrezentacjaGraficzna.ForeColor = wybraneTlo_tekst
        Else
            optPrezentacjaGraficzna.ForeColor = Color.Gold
            optPrezentacjaTabelaryczna.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ''' <summary>
    ''' In day mode the full date is stored in d, m and y. In month mode the picker is snapped to
    ''' the 1st of the month, and otherwise to 1 January. The snapping assignment re-enters this
    ''' handler, but the second pass finds the date already snapped. The result is then copied into
    ''' Data, which raises Data_ValueChanged.
    ''' </summary>
    Private Sub DzienTygodnia_ValueChanged(sender As Object, e As System.EventArgs) Handles DzienTygodnia.ValueChanged
        If optDzień.Checked Or optDzienny.Checked Then
            d = DzienTygodnia.Value.Day : m = DzienTygodnia.Value.Month : y = DzienTygodnia.Value.Year
        ElseIf optMiesiąc.Checked Or optMiesięczny.Checked Then
            m = DzienTygodnia.Value.Month : y = DzienTygodnia.Value.Year
            DzienTygodnia.Value = New DateTime(y, m, 1)
        Else
            y = DzienTygodnia.Value.Year
            DzienTygodnia.Value = New DateTime(y, 1, 1)
        End If
        Data.Value = DzienTygodnia.Value
    End Sub

    Private Sub Data_ValueChanged(sender As Object, e As System.EventArgs) Handles Data.ValueChanged
        ' m stays 0 until a date has been stored, for example by optDzień_CheckedChanged, so
        ' earlier events are ignored.
        If m = 0 Then Exit Sub
        ' Reentrancy guard: this handler writes Data.Value and DzienTygodnia.Value, and both
        ' writes raise events that would otherwise come back here.
        If blokdat Then Exit Sub
        blokdat = True
        ' And binds tighter than Or, so this reads (grafik and daily) or (not grafik and day), and
        ' applies only when the day number actually changed.
        If (grafik And optDzienny.Checked Or Not grafik And optDzień.Checked) And Not d = Data.Value.Day Then

            verdat()
            ' A jump from day wd to day 1 becomes a step to the 1st of the next month; in December
            ' the previous date d is restored instead.
            If d = wd And Data.Value.Day = 1 Then
                If m < 12 Then
                    Data.Value = New DateTime(y, m + 1, 1)
                Else
                    Data.Value = New DateTime(y, m, d)
                End If
            ElseIf d = 1 And Data.Value.Day = wd Then
                If m > 1 Then
                    m -= 1
                    verdat()
                    Data.Value = New DateTime(y, m, CInt(wd))
                Else
                    Data.Value = New DateTime(y, m, d)
                End If
            End If
            d = Data.Value.Day
        ElseIf m = 12 And Data.Value.Month = 1 Then
            Data.Value = New DateTime(2025, 12, 1)
            Beep()
        ElseIf m = 1 And Data.Value.Month = 12 Then
            Data.Value = New DateTime(y, 1, 1)
            Beep()
        ElseIf y = 2025 = False Or (Data.Value.Year = 2025) = False Then
            m = Data.Value.Month : y = 2025 : Data.Value = New DateTime(y, m, 1)
            Beep()
        Else
            m = Data.Value.Month : y = Data.Value.Year
        End If
        ' Copies the result into the other picker while blokdat is still set, so the Data write
        ' that its handler makes does not re-run this logic.
        DzienTygodnia.Value = Data.Value
        blokdat = False
    End Sub

    Private Sub optDzień_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDzień.CheckedChanged
        If optDzień.Checked Then
            ' Checking the day option clears the month and year options, relabels optDowolny as
            ' "Roczny", checks chkPlaneta1 and sets cykl to 6.
            optDzień.ForeColor = Color.Gold : optMiesiąc.ForeColor = wybraneTlo_tekst : optMiesiąc.Checked = False
            optRok.Checked = False : optRok.ForeColor = wybraneTlo_tekst : optDowolny.Text = "Roczny" : chkPlaneta1.Checked = True : cykl = 6
        Else
            optRok.ForeColor = wybraneTlo_tekst
        End If
        ' d, m and y are reset to today in both cases, which also makes m non-zero so
        ' Data_ValueChanged stops returning early.
        d = DateTime.Now.Day : m = DateTime.Now.Month : y = DateTime.Now.Year
        SprawdzDaty()
    End Sub

    Private Sub fraOkres_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles fraOkres.EnabledChanged
        If fraOkres.Enabled Then fraOkres.ForeColor = Color.Gold Else fraOkres.ForeColor = wybraneTlo_tekst
        ' The half box's colour is refreshed together with its frame, following its checked state.
        If chkPolowa.Checked Then chkPolowa.ForeColor = Color.Gold Else chkPolowa.ForeColor = wybraneTlo_tekst
    End Sub

    ''' <summary>
    ''' Each character from "6" to "B" maps to 1 through 12 in order; any other text leaves stopnie
    ''' unchanged.
    ''' </summary>
    Private Sub txtZnak_SelectedItemChanged(sender As System.Object, e As System.EventArgs) Handles txtZnak.SelectedItemChanged
        If txtZnak.Text = "6" Then stopnie = 1
        If txtZnak.Text = "7" Then stopnie = 2
        If txtZnak.Text = "8" Then stopnie = 3
        If txtZnak.Text = "9" Then stopnie = 4
        If txtZnak.Text = ":" Then stopnie = 5
        If txtZnak.Text = ";" Then stopnie = 6
        If txtZnak.Text = "<" Then stopnie = 7
        If txtZnak.Text = "=" Then stopnie = 8
        If txtZnak.Text = ">" Then stopnie = 9
        If txtZnak.Text = "?" Then stopnie = 10
        If txtZnak.Text = "A" Then stopnie = 11
        If txtZnak.Text = "B" Then stopnie = 12
    End Sub

    Private Sub frmPlanety_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The order of this array must match the kartaL, kartaT, kartaW, kartaH and kartaF arrays,
        ' since all are read with the same index from 0 to 22.
        Dim RMSobject As System.Windows.Forms.Control() = New System.Windows.Forms.Control() {fraPrezentacjaPlanet,
            fraPrezentacjaTabelaryczna, fraPrezentacjaGraficzna, fraWektor,
            fraPlanetyWybrane, fraCykl, fraPlanetaWybrana, fraPlanetaRadix, fraElementRadix, fraDom, fraCyklOkres, fraOkresCzasu,
            fraPunktEkliptyki, fraZodiak, fraAspektyTabelaryczne, fraZakresCzasu, fraAspektyGraficzne, fraOkres,
            fraPozycje, fraKalendarz, fraData, cmdAnuluj, cmdOk}
        forma = "Planety"
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43

        ' Scale factors compare the form size with a 990 by 667 layout; skalaF keeps the smaller
        ' one. For a form of 1980 by 1334 both are 2; for 980 by 667, skalaX is about 0.99 and
        ' skalaF takes it.
        If lupka = True Then
            skalaX = CSng(Width / 990)
            skalaY = CSng(Height / 667)
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1 : skalaY = 1
        End If
        ' Hides the main window by setting its opacity to 0, starts its timer, and reloads the
        ' planet settings through wczytajPlanetyLocal.
        If blokuj And lupka = True Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajPlanetyLocal()
        End If
        ' zmianaRozmiaru is True when lupka differs from skalaFormy, the lupka value stored at the
        ' end of the last resize that scaled to 1 or enlarged.
        zmianaRozmiaru = If(lupka = skalaFormy, False, True)
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            BackgroundImage = Nothing
            Exit Sub
        End If
        ' Nothing is laid out when a scale is zero, or when lupka equals skalaFormy and
        ' zmianaRozmiaru is False.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then Exit Sub
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then BackgroundImage = Nothing
        If blokuj = False Then
            For i As Int16 = 0 To 22
                With RMSobject(i)
                    ' Sizes are rounded from the design values; the font is scaled by skalaY
                    ' alone. Resizing each frame raises its own Resize handler below, which reads
                    ' the skalaX and skalaY set above.
                    .Left = Math.Round(kartaL(i) * skalaX)
                    .Top = Math.Round(kartaT(i) * skalaY)
                    .Width = Math.Round(kartaW(i) * skalaX)
                    .Height = Math.Round(kartaH(i) * skalaY)
                    .Font = New System.Drawing.Font(.Font.Name, CSng(kartaF(i) * skalaY), .Font.Style, .Font.Unit)
                End With
            Next
        End If
        ' The sky background is restored only for a background colour other than 64,64,64, at
        ' scale 1 or when both scales exceed 1, and only while wejscie is False.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And Not wejscie Then BackgroundImage = My.Resources.niebo
        ' skalaFormy is stored only at scale 1 or when enlarging, so after a shrink zmianaRozmiaru
        ' is still True and the next resize lays out again.
        If (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) Then zmianaRozmiaru = False : skalaFormy = lupka
    End Sub

    Private Sub fraPrezentacjaPlanet_Resize(sender As Object, e As EventArgs) Handles fraPrezentacjaPlanet.Resize
        ' Inner options use fixed design positions multiplied by the current scales; font sizes
        ' follow skalaY only, as in the form-level loop.
        optPrezentacjaTabelaryczna.Left = 18 * skalaX : optPrezentacjaTabelaryczna.Top = 16 * skalaY : optPrezentacjaTabelaryczna.Width = 301 * skalaX
        optPrezentacjaTabelaryczna.Height = 31 * skalaY : optPrezentacjaTabelaryczna.Font = New Font(optPrezentacjaTabelaryczna.Font.Name, 18 * skalaY, optPrezentacjaTabelaryczna.Font.Style, optPrezentacjaTabelaryczna.Font.Unit)
        optPrezentacjaGraficzna.Left = 687 * skalaX : optPrezentacjaGraficzna.Top = 16 * skalaY : optPrezentacjaGraficzna.Width = 262 * skalaX
        optPrezentacjaGraficzna.Height = 31 * skalaY : optPrezentacjaGraficzna.Font = New Font(optPrezentacjaGraficzna.Font.Name, 18 * skalaY, optPrezentacjaGraficzna.Font.Style, optPrezentacjaGraficzna.Font.Unit)
    End Sub

    Private Sub fraKalendarz_Resize(sender As Object, e As EventArgs) Handles fraKalendarz.Resize
        chkKalendarz.Left = 13 * skalaX : chkKalendarz.Top = 26 * skalaY : chkKalendarz.Width = 138 * skalaX
        chkKalendarz.Height = 34 * skalaY : chkKalendarz.Font = New Font(chkKalendarz.Font.Name, 14.25 * skalaY, chkKalendarz.Font.Style, chkKalendarz.Font.Unit)
    End Sub

    Private Sub fraAspektyTabelaryczne_Resize(sender As Object, e As EventArgs) Handles fraAspektyTabelaryczne.Resize
        chkKwadrat.Left = 58 * skalaX : chkKwadrat.Top = 28 * skalaY : chkKwadrat.Width = 60 * skalaX
        chkKwadrat.Height = 21 * skalaY : chkKwadrat.Font = New Font(chkKwadrat.Font.Name, 12 * skalaY, chkKwadrat.Font.Style, chkKwadrat.Font.Unit)
    End Sub

    Private Sub fraZakresCzasu_Resize(sender As Object, e As EventArgs) Handles fraZakresCzasu.Resize
        optLataZycia.Left = 15 * skalaX : optLataZycia.Top = 23 * skalaY : optLataZycia.Width = 96 * skalaX
        optLataZycia.Height = 22 * skalaY : optLataZycia.Font = New Font(optLataZycia.Font.Name, 12 * skalaY, optLataZycia.Font.Style, optLataZycia.Font.Unit)
        optOkresCzasu.Left = 15 * skalaX : optOkresCzasu.Top = 44 * skalaY : optOkresCzasu.Width = 112 * skalaX
        optOkresCzasu.Height = 22 * skalaY : optOkresCzasu.Font = New Font(optOkresCzasu.Font.Name, 12 * skalaY, optOkresCzasu.Font.Style, optOkresCzasu.Font.Unit)
    End Sub

    Private Sub fraAspektyGraficzne_Resize(sender As Object, e As EventArgs) Handles fraAspektyGraficzne.Resize
        chkPol.Left = 17 * skalaX : chkPol.Top = 30 * skalaY : chkPol.Width = 60 * skalaX
        chkPol.Height = 21 * skalaY : chkPol.Font = New Font(chkPol.Font.Name, 12 * skalaY, chkPol.Font.Style, chkPol.Font.Unit)
    End Sub

    Private Sub fraOkres_Resize(sender As Object, e As EventArgs) Handles fraOkres.Resize
        chkPolowa.Left = 19 * skalaX : chkPolowa.Top = 28 * skalaY : chkPolowa.Width = 49 * skalaX
        chkPolowa.Height = 22 * skalaY : chkPolowa.Font = New Font(chkPolowa.Font.Name, 12 * skalaY, chkPolowa.Font.Style, chkPolowa.Font.Unit)
    End Sub

    Private Sub fraPozycje_Resize(sender As Object, e As EventArgs) Handles fraPozycje.Resize
        optGeocentryczne.Left = 17 * skalaX : optGeocentryczne.Top = 28 * skalaY : optGeocentryczne.Width = 129 * skalaX
        optGeocentryczne.Height = 22 * skalaY : optGeocentryczne.Font = New Font(optGeocentryczne.Font.Name, 12 * skalaY, optGeocentryczne.Font.Style, optGeocentryczne.Font.Unit)
        optHeliocentryczne.Left = 182 * skalaX : optHeliocentryczne.Top = 28 * skalaY : optHeliocentryczne.Width = 135 * skalaX
        optHeliocentryczne.Height = 22 * skalaY : optHeliocentryczne.Font = New Font(optHeliocentryczne.Font.Name, 12 * skalaY, optHeliocentryczne.Font.Style, optHeliocentryczne.Font.Unit)
    End Sub

    Private Sub fraCyklOkres_Resize(sender As Object, e As EventArgs) Handles fraCyklOkres.Resize
        ' The three period options sit in one column at design tops 22, 40 and 58, scaled by
        ' skalaY.
        optDzień.Left = 23 * skalaX : optDzień.Top = 22 * skalaY : optDzień.Width = 81 * skalaX
        optDzień.Height = 22 * skalaY : optDzień.Font = New Font(optDzień.Font.Name, 12 * skalaY, optDzień.Font.Style, optDzień.Font.Unit)
        optMiesiąc.Left = 23 * skalaX : optMiesiąc.Top = 40 * skalaY : optMiesiąc.Width = 103 * skalaX
        optMiesiąc.Height = 22 * skalaY : optMiesiąc.Font = New Font(optMiesiąc.Font.Name, 12 * skalaY, optMiesiąc.Font.Style, optMiesiąc.Font.Unit)
        optRok.Left = 23 * skalaX : optRok.Top = 58 * skalaY : optRok.Width = 76 * skalaX
        optRok.Height = 22 * skalaY : optRok.Font = New Font(optRok.Font.Name, 12 * skalaY, optRok.Font.Style, optRok.Font.Unit)
    End Sub

    Private Sub fraOkresCzasu_Resize(sender As Object, e As EventArgs) Handles fraOkresCzasu.Resize
        ' The three options share design left 15 and stack at tops 21, 41 and 61.
        optKalendarzowy.Left = 15 * skalaX : optKalendarzowy.Top = 21 * skalaY : optKalendarzowy.Width = 123 * skalaX
        optKalendarzowy.Height = 22 * skalaY : optKalendarzowy.Font = New Font(optKalendarzowy.Font.Name, 12 * skalaY, optKalendarzowy.Font.Style, optKalendarzowy.Font.Unit)
        optOkreslony.Left = 15 * skalaX : optOkreslony.Top = 41 * skalaY : optOkreslony.Width = 95 * skalaX
        optOkreslony.Height = 22 * skalaY : optOkreslony.Font = New Font(optOkreslony.Font.Name, 12 * skalaY, optOkreslony.Font.Style, optOkreslony.Font.Unit)
        optDowolny.Left = 15 * skalaX : optDowolny.Top = 61 * skalaY : optDowolny.Width = 94 * skalaX
        optDowolny.Height = 22 * skalaY : optDowolny.Font = New Font(optDowolny.Font.Name, 12 * skalaY, optDowolny.Font.Style, optDowolny.Font.Unit)
    End Sub

End Class
