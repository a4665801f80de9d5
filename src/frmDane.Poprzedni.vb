' Handles the form's date, time, place and time-zone bookkeeping through form-level fields shared
' by every routine here. The calendar fields d, m, y and clock fields g, f, skd are loaded from
' the Data and Czas pickers, changed, and written back by poprzedni, przelicz and
' sprawdzZmianeStrefy. poprzedni steps the date back one unit when the field named by dataznak
' sits at its lowest value, przelicz shifts the clock by the gap between local mean time and zone
' time, and sprawdzDate chooses the zone for the entered place and year. schowajMiasto and
' schowajOsobe reset the place and person inputs and their read-only state according to nom and
' mpol. wczytajDaneLocal records control layout once into the karta arrays.
Partial Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rolls the date or time back across a boundary when dataznak names a unit whose field sits at
    ''' its lowest value ("m" month, "d" day at 1, "g" hour at 0, "f" minute at 0, "s" second at 0),
    ''' borrowing from the next larger unit. Each branch clears dataznak first and exits after one
    ''' adjustment, so a call handles at most one unit. Year 1753 is a floor: at its January the
    ''' value stays put instead of wrapping.
    ''' </summary>
    Private Sub poprzedni()
        Dim dd As Integer
        Dim dm As Integer
        Dim dy As Integer
        Dim dg As Integer
        Dim df As Integer

        ' Month step: m is not reread from Data here, so it must already hold the current month.
        ' verdat() is called after m changes and before wd is read, because wd is the upper bound
        ' for the day; e.g. from 31 March, m becomes 2 and d is clipped to wd.
        If dataznak = "m" Then
            dataznak = ""
            d = Data.Value.Day
            y = Data.Value.Year
            If m > 1 Then
                m = m - 1
                verdat()
                If d > wd Then d = wd
            Else
                ' From January the date moves to December of the previous year with the same day,
                ' which never needs clipping since December has 31 days; in 1753 the month just
                ' stays January.
                If y > 1753 Then
                    m = 12
                    y = y - 1
                Else
                    m = 1
                End If
            End If
            dd = d
            dm = m
            Data.Value = New System.DateTime(y, dm, dd)
            Exit Sub
        End If
        ' Day 1 stepping back lands on the last day of the previous month: wd after verdat() for
        ' February to December, or 31 December of the prior year from January. At 1 January 1753
        ' the date is kept.
        If dataznak = "d" And d = 1 Then
            dataznak = ""
            m = Data.Value.Month
            y = Data.Value.Year
            If m > 1 Then
                m = m - 1
                verdat()
                d = wd
            Else
                If y > 1753 Then
                    d = 31
                    m = 12
                    y = y - 1
                Else
                    d = 1
                End If
            End If
            dm = m
            dy = y
            Data.Value = New System.DateTime(dy, dm, d)
            Exit Sub
        End If
        ' Hour 0 stepping back: g becomes 23 and the day goes back one, borrowing month and year
        ' as in the day branch. Only Data is written here. At 1 January 1753 g is restored to 0
        ' and the date is unchanged.
        If dataznak = "g" And g = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year
            g = 23
            If d > 1 Then
                d = d - 1
            Else
                If m > 1 Then
                    m = m - 1
                    verdat()
                    d = wd
                ElseIf y > 1753 Then
                    d = 31
                    m = 12
                    y = y - 1
                Else
                    g = 0
                End If
            End If
            dd = d
            dm = m
            dy = y
            Data.Value = New System.DateTime(dy, dm, dd)
            Exit Sub
        End If
        ' Minute 0 stepping back: the hour is read from Czas; above 0 the time becomes
        ' (hour-1):59, otherwise 23:59 on the previous day. At 00:00 on 1 January 1753 the time is
        ' pinned at 00:00. Both pickers are rebuilt, keeping skd as the seconds.
        If dataznak = "f" And f = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year
            g = Czas.Value.Hour
            If g > 0 Then
                g = g - 1
                f = 59
            Else
                g = 23
                f = 59
                If d > 1 Then
                    g = 23
                    d = d - 1
                ElseIf m > 1 Then
                    g = 23
                    m = m - 1
                    verdat()
                    d = wd
                ElseIf y > 1753 Then
                    g = 23
                    d = 31
                    m = 12
                    y = y - 1
                Else
                    g = 0
                    f = 0
                End If
            End If
            dd = d
            dm = m
            dy = y
            dg = g
            Data.Value = New System.DateTime(dy, dm, dd)
            Czas.Value = New System.DateTime(dy, dm, dd, dg, f, skd)
            Exit Sub
        End If
        ' Second 0 stepping back runs only when kal and liczSekundy are both set; it borrows a
        ' minute, then an hour, then a day in turn, e.g. 10:00:00 becomes 09:59:59 and 00:00:00
        ' becomes 23:59:59 of the previous day.
        If dataznak = "s" And skd = 0 And kal And liczSekundy Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If f > 0 Then
                f = f - 1
                skd = 59
            Else
                If g > 0 Then
                    g = g - 1
                    f = 59
                    skd = 59
                Else
                    g = 23
                    f = 59
                    skd = 59
                    If d > 1 Then
                        g = 23
                        d = d - 1
                    ElseIf m > 1 Then
                        g = 23
                        m = m - 1
                        verdat()
                        d = wd
                    ElseIf y > 1753 Then
                        g = 23
                        d = 31
                        m = 12
                        y = y - 1
                    Else
                        g = 0
                        f = 0
                        skd = 0
                    End If
                End If
            End If
            dd = d
            dm = m
            dy = y
            dg = g
            df = f
            Data.Value = New System.DateTime(dy, dm, dd)
            Czas.Value = New System.DateTime(dy, dm, dd, dg, df, skd)
        End If
    End Sub


    ''' <summary>
    ''' Shifts the entered clock time by zet minutes, the gap between local mean time at the entered
    ''' longitude (4 minutes per degree) and zone time (60 minutes per zone hour). par picks the
    ''' zone: 0 uses sc, 1 uses sctab. The sign flips with both par and the E/W letter, so par 0
    ''' with W and par 1 with E share one formula.
    ''' </summary>
    Private Sub przelicz(ByVal par As Short)

        lm1 = Convert.ToDouble(txtDlugStopien.Value)
        lm2 = Convert.ToDouble(txtDlugMinuty.Value)
        lm = lm1 + lm2 / 60
        ' E.g. 21°00' E, par 1, sctab "1": zet = 4*21 - 60*1 = 24 minutes added. Val reads the
        ' leading number of the zone string, so a non-numeric zone such as "m" counts as 0 hours.
        If (txtWE.Text = "E" And par = 1) Or (txtWE.Text = "W" And par = 0) Then
            If par = 0 Then
                zet = 4 * lm - 60 * Val(sc)
            Else
                zet = 4 * lm - 60 * Val(sctab)
            End If
        Else
            If par = 0 Then
                zet = -4 * lm + 60 * Val(sc)
            Else
                zet = -4 * lm + 60 * Val(sctab)
            End If
        End If
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
        f = Czas.Value.Minute
        g = Czas.Value.Hour
        d = Data.Value.Day
        m = Data.Value.Month
        y = Data.Value.Year
        ' With seconds on, the whole minutes go to f and the fraction to skd; Int rounds down, so
        ' zet = -2.5 gives f - 3 and skd + 30. Without seconds, CInt rounds f + zet to the nearest
        ' minute, halves going to the even number.
        If liczSekundy Then
            f = f + Int(zet)
            skd = CInt(skd + 60 * (zet - Int(zet)))
        Else
            f = CInt(f + zet)
        End If
        ' f and skd can fall outside 0..59 at this point; the pickers are rebuilt only after badf,
        ' badg and badd have run in that order, and the DateTime constructor throws if any field
        ' is still out of range.
        badf()
        badg()
        badd()
        Data.Value = New System.DateTime(y, m, d)
        Czas.Value = New System.DateTime(y, m, d, g, f, skd)
    End Sub

    ''' <summary>
    ''' Clears the place fields unless nom is 3. mpol follows the foreign/Polish option: Polish
    ''' places get fixed E, N and "Polska", and those three boxes become read-only and leave the tab
    ''' order. nom 2 makes every coordinate box read-only.
    ''' </summary>
    Public Sub schowajMiasto()

        If nom <> 3 Then
            txtMiasto.Text = vbNullString
            ' The country box is cleared here only if the previous choice was foreign, since mpol
            ' still holds the old value until the option is checked below.
            If mpol = "z" Then
                txtPanstwo.Text = vbNullString
            End If
            txtDlugStopien.Text = vbNullString
            txtDlugMinuty.Text = vbNullString
            txtSzerStopien.Text = vbNullString
            txtSzerMinuty.Text = vbNullString
            If optZagraniczne.Checked Then
                mpol = "z"
                optZagraniczne.BackColor = wybraneMiasta
                ' &H8000000F is the OLE system button-face colour, giving the unselected option
                ' the normal background.
                optPolskie.BackColor = ColorTranslator.FromOle(&H8000000F)
                txtWE.Text = vbNullString
                txtNS.Text = vbNullString
                txtPanstwo.Text = vbNullString
                cboPanstwo.Text = " alfabetyczny spis państw"
            Else
                mpol = "p"
                optPolskie.BackColor = wybraneMiasta
                optZagraniczne.BackColor = ColorTranslator.FromOle(&H8000000F)
                txtWE.Text = "E"
                txtNS.Text = "N"
                txtPanstwo.Text = "Polska"
            End If
            txtPanstwo.TabStop = mpol = "z"
            txtWE.TabStop = mpol = "z"
            txtNS.TabStop = mpol = "z"

            txtStrefa.Text = vbNullString
            txtCzasStrefowy.Text = vbNullString
            txtTablica.Text = vbNullString

            txtPanstwo.BringToFront()
            cmdInfo.Visible = False
            fraKomunikat.Visible = False
            ' tetkamiast "0" keeps sprawdzDate from running its zone lookup, which requires
            ' Val(tetkamiast) > 0.
            tetkamiast = "0"
            tetetka = Nothing
            okinfo = 0
            txtMiasto.ReadOnly = nom = 2
            txtPanstwo.ReadOnly = nom = 2 Or mpol = "p"
            txtDlugStopien.ReadOnly = nom = 2
            txtDlugMinuty.ReadOnly = nom = 2
            txtWE.ReadOnly = nom = 2 Or mpol = "p"
            txtSzerStopien.ReadOnly = nom = 2
            txtSzerMinuty.ReadOnly = nom = 2
            txtNS.ReadOnly = nom = 2 Or mpol = "p"
            txtStrefa.ReadOnly = True
            fraMiasto.Enabled = True
            cboMiasta.Enabled = True
            cboTown.Enabled = True
            cboTowns.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the person panel for a new entry: labels and date/time controls are shown and
    ''' enabled, the clock-time buttons and GMT box appear only when spb is 0, and the date and time
    ''' are set to now only when nom is 0.
    ''' </summary>
    Public Sub schowajOsobe()

        gwiazda(0) = False
        lblImie.Text = "imię"
        lblNazwisko.Text = "nazwisko"
        lblPlec.Visible = True
        txtPlec.Visible = True
        cmdCzasZegarowy.Visible = (spb = 0)
        cmdCzasNieokreślony.Visible = (spb = 0)
        chkGMT.Visible = (spb = 0)
        ' Comment, names and sex are kept only when dw is "z" and the keep box is ticked.
        If Not (dw = "z" And chkZostaw.Checked = True) Then
            txtKomentarz.Text = vbNullString
            txtImie.Text = vbNullString
            txtNazwisko.Text = vbNullString
            txtPlec.Text = vbNullString
        End If
        ' uniw 1 labels the time as real time; any other value as ephemeris time.
        If uniw = 1 Then
            lblCzas.Text = "czas rzeczywisty"
        Else
            lblCzas.Text = "czas efemerydalny"
        End If
        chkKalendarz.Visible = True
        chkKalendarz.Enabled = True
        lblPlec.Visible = True
        lblData.Visible = True
        lblCzas.Visible = True
        lblStrefa.Visible = True
        txtStrefa.Visible = True
        txtCzasStrefowy.Visible = True
        Data.Visible = True
        Czas.Visible = True
        DzienTygodnia.Visible = True
        Data.Enabled = True
        DzienTygodnia.Enabled = True
        Czas.Enabled = True
        If nom = 0 Then
            Data.Value = Now
            Czas.Value = Now
        End If
        cboDomy.Enabled = True
        cboDomy.Text = sysd
        korekta = 0
        nieradix = "Radix"
        nieradixc = nieradix
        txtMiasto.ReadOnly = nom = 2
        ' The country box is locked under nom 2 only when it already has text, so an empty country
        ' can still be filled in.
        txtPanstwo.ReadOnly = nom = 2 And txtPanstwo.Text <> vbNullString
        txtDlugStopien.ReadOnly = nom = 2
        txtDlugMinuty.ReadOnly = nom = 2
        txtWE.ReadOnly = nom = 2
        txtSzerStopien.ReadOnly = nom = 2
        txtSzerMinuty.ReadOnly = nom = 2
        txtNS.ReadOnly = nom = 2
        txtStrefa.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Picks the time zone for the entered place and year unless zmiana is "k", in which case
    ''' nothing changes, nom included. The lookup runs only for a non-"Projekt" chart with every
    ''' place field filled and a positive tetkamiast.
    ''' </summary>
    Private Sub sprawdzDate()

        If zmiana <> "k" Then


            If Not (nieradix = "Projekt") And Not (txtMiasto.Text = "") And Not (txtPanstwo.Text = "") And Not (txtDlugStopien.Text = "") And Not (txtDlugMinuty.Text = "") And Not (txtWE.Text = "") And Not (txtSzerStopien.Text = "") And Not (txtSzerMinuty.Text = "") And Not (txtNS.Text = "") AndAlso Val(tetkamiast) > 0 Then
                Proced.znajdzPoczatekTablicy()
                ' ypocz is compared after Proced.znajdzPoczatekTablicy(). Years after ypocz take
                ' the zone from SprawdzStrefe(1) for table tetkamiast, and strefazap keeps a copy
                ' of the result.
                If Not gmtek Then
                    If y > ypocz Then

                        tetka = CStr(tetkamiast)
                        Proced.SprawdzStrefe(1)
                        strefazap = sc
                        fraKomunikat.Visible = False
                        tetetka = Nothing

                    ElseIf y <= ypocz Then

                        ' From 1884 up to ypocz the user is asked only once, guarded by tetetka
                        ' "t", whether to use the nearest meridian zone or Greenwich; before 1884
                        ' the zone is "m".
                        If y >= 1884 Then
                            If tetetka <> "t" Then
                                result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " + Trim(tetka) + " została wprowadzona dopiero w roku " + ypocz.ToString + vbCrLf +
                                "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                                If result = MsgBoxResult.Yes Then
                                    ' Nearest meridian rounds degrees over 15: 21°30' gives
                                    ' 21.5/15 + 0.5 = 1.93, so zone 1.
                                    sc = Int((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString
                                    tetetka = "t"
                                    fraKomunikat.Visible = True
                                    lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                                    txtCzasStrefowy.BringToFront()
                                Else
                                    sc = "0"
                                    tetetka = "t"
                                    fraKomunikat.Visible = True
                                    lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                                    txtCzasStrefowy.BringToFront()
                                End If

                            End If
                        Else
                            sc = "m"
                            tetetka = "m"
                            fraKomunikat.Visible = False
                        End If

                        zmiana = "0"

                        strefazap = sc

                    End If

                    txtStrefa.Text = sc
                    ' The table name comes from whichever city list spis2 names, at CurrentRecord;
                    ' other spis2 values leave txtTablica unchanged.
                    If spis2 = "town" Or spis2 = "towns" Then
                        txtTablica.Text = Trim(citytb(CurrentRecord))
                    ElseIf spis2 = "miasta" Then
                        txtTablica.Text = Trim(miastotb(CurrentRecord))
                    End If


                ElseIf y < 1884 Then
                    ' With gmtek set and a year before 1884 the zone is "m" and the GMT box is
                    ' cleared; with gmtek set and a later year nothing here changes the zone.
                    sc = "m"
                    txtStrefa.Text = sc
                    tetetka = "m"
                    chkGMT.Checked = False
                    fraKomunikat.Visible = False


                End If

            End If
            ' nom is reset even when the place data were incomplete.
            nom = 0
        End If
    End Sub

    ''' <summary>
    ''' Maps wyraz into ka(par): "R" gives 1, "S" gives 2, anything else 0.
    ''' </summary>
    Private Sub sprawdzRetro(ByVal par As Byte)
        If wyraz = "R" Then
            ka(par) = 1
        ElseIf wyraz = "S" Then
            ka(par) = 2
        Else
            ka(par) = 0
        End If
    End Sub

    ''' <summary>
    ''' When sc differs from sctab, the pickers are rebuilt from the shared fields d, m, y, g, f,
    ''' skd and sctab takes sc, so the rewrite happens once per zone change. Data is rewritten only
    ''' if its day differs from d. Needs complete place data and a non-"Projekt" chart.
    ''' </summary>
    Private Sub sprawdzZmianeStrefy()
        If nieradix <> "Projekt" And txtMiasto.Text <> "" And txtPanstwo.Text <> "" And txtDlugStopien.Text <> "" And txtDlugMinuty.Text <> "" And txtWE.Text <> "" And txtSzerStopien.Text <> "" And txtSzerMinuty.Text <> "" And txtNS.Text <> "" Then
            If sctab <> sc Then
                If d <> Data.Value.Day Then
                    Data.Value = New System.DateTime(y, m, d)
                End If
                Czas.Value = New System.DateTime(y, m, d, g, f, skd)
                sctab = sc
            End If
        End If
    End Sub

    ''' <summary>
    ''' On a call with blokuj set, records Left, Top, Width, Height and font size of 95 controls
    ''' into the karta arrays, then clears blokuj so later calls do nothing.
    ''' </summary>
    Private Sub wczytajDaneLocal()

        Dim s As Short
        Dim kontrola1() As Control = {txtPamiecA, txtPamiecB, txtPamiecC, cboOsoby, cboBiezacaPamiec, fraDaneOsob, fraDaneMiast, cboMiasta, cboTown, cboTowns, fraPamiec, lblSpis, cboSpisy, cmdWykreslHoroskop, cmdNowaOsoba, cmdZapiszOsobe, cmdUsunOsobe, cmdNoweMiasto, cmdZapiszMiasto, cmdUsunMiasto, cmdWyjscie, fraMiasto, linHarmoniczne, panHarmoniczne, chkSort}
        Dim kontrola2() As Control = {lblKomentarz, txtKomentarz, lblImie, chkZostaw, txtImie, lblNazwisko, txtNazwisko, lblPlec, txtPlec, lblDomy, cboDomy, lblData, cmdCzasZegarowy, Data, lblDzienTyg, DzienTygodnia, lblCzas, cmdCzasNieokreślony, Czas, chkKalendarz}
        Dim kontrola3() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, lblStrefa, chkGMT, txtStrefa, txtCzasStrefowy, lblTablica, txtTablica, fraKomunikat, cboPanstwo, cmdInfo}
        Dim kontrola4() As Control = {lblPamiec, optPamiecA, optPamiecB, optPamiecC, cmdZamien12, cmdZamien23, cmdZamien31, cmdWprowadzDane}
        Dim kontrola5() As Control = {optPolskie, optZagraniczne}
        Dim kontrola6() As Control = {fraHarmoniczna, fraZakres, fraDomy, cmdDiagramHarm}
        Dim kontrola7() As Control = {optPrzez, optRazy, txtHarmon1, txtHarmon2}
        Dim kontrola8() As Control = {lblOrb, lblStopnie, lblSepOrbStopien, lblMinuty, lblSepOrbMinuty}
        Dim kontrola9() As Control = {optBez, optAsc, optMC}
        ' Groups are packed end to end: kontrola1 at 0-24, kontrola2 at 25-44, kontrola3 at 45-68,
        ' kontrola4 at 69-76, kontrola5 at 77-78, kontrola6 at 79-82, kontrola7 at 83-86,
        ' kontrola8 at 87-91, kontrola9 at 92-94. Each loop bound is its group's length minus one,
        ' so adding a control means changing that bound and shifting every later offset.
        If blokuj = True Then
            For s = 0 To 24
                kartaL(s) = kontrola1(s).Left
                kartaT(s) = kontrola1(s).Top
                kartaW(s) = kontrola1(s).Width
                kartaH(s) = kontrola1(s).Height
                kartaF(s) = kontrola1(s).Font.Size
            Next
            For s = 0 To 19
                kartaL(s + 25) = kontrola2(s).Left
                kartaT(s + 25) = kontrola2(s).Top
                kartaW(s + 25) = kontrola2(s).Width
                kartaH(s + 25) = kontrola2(s).Height
                kartaF(s + 25) = kontrola2(s).Font.Size
            Next
            For s = 0 To 23
                kartaL(s + 45) = kontrola3(s).Left
                kartaT(s + 45) = kontrola3(s).Top
                kartaW(s + 45) = kontrola3(s).Width
                kartaH(s + 45) = kontrola3(s).Height
                kartaF(s + 45) = kontrola3(s).Font.Size
            Next

            For s = 0 To 7
                kartaL(s + 69) = kontrola4(s).Left
                kartaT(s + 69) = kontrola4(s).Top
                kartaW(s + 69) = kontrola4(s).Width
                kartaH(s + 69) = kontrola4(s).Height
                kartaF(s + 69) = kontrola4(s).Font.Size
            Next
            For s = 0 To 1
                kartaL(s + 77) = kontrola5(s).Left
                kartaT(s + 77) = kontrola5(s).Top
                kartaW(s + 77) = kontrola5(s).Width
                kartaH(s + 77) = kontrola5(s).Height
                kartaF(s + 77) = kontrola5(s).Font.Size
            Next
            For s = 0 To 3
                kartaL(s + 79) = kontrola6(s).Left
                kartaT(s + 79) = kontrola6(s).Top
                kartaW(s + 79) = kontrola6(s).Width
                kartaH(s + 79) = kontrola6(s).Height
                kartaF(s + 79) = kontrola6(s).Font.Size
            Next
            For s = 0 To 3
                kartaL(s + 83) = kontrola7(s).Left
                kartaT(s + 83) = kontrola7(s).Top
                kartaW(s + 83) = kontrola7(s).Width
                kartaH(s + 83) = kontrola7(s).Height
                kartaF(s + 83) = kontrola7(s).Font.Size
            Next
            For s = 0 To 4
                kartaL(s + 87) = kontrola8(s).Left
                kartaT(s + 87) = kontrola8(s).Top
                kartaW(s + 87) = kontrola8(s).Width
                kartaH(s + 87) = kontrola8(s).Height
                kartaF(s + 87) = kontrola8(s).Font.Size
            Next
            For s = 0 To 2
                kartaL(s + 92) = kontrola9(s).Left
                kartaT(s + 92) = kontrola9(s).Top
                kartaW(s + 92) = kontrola9(s).Width
                kartaH(s + 92) = kontrola9(s).Height
                kartaF(s + 92) = kontrola9(s).Font.Size
            Next
            blokuj = False
        End If

    End Sub


End Class
