' Runs the buttons and options of the periodic harmonic form. Each option handler updates the
' shared cycle, period-kind or orb variables and the enabled frames, and several of them call
' SprawdzDaty after clearing blokdat. cmdOk_Click reads every control again and fills the shared
' planet, midpoint, cycle and presentation settings. It then hides this form and the main one, and
' shows either frm1 or frmAspektyW. The harmonic handler caps the orb through the degree and
' minute controls, whose own handlers copy the values back into orb1 and orb2.
Partial Public Class frmHarmontra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts the periodic harmonic chart with the chosen options, as frmPlanety.cmdOk does for
    ''' its own: the dates are read back from the controls (blokHarmon = 1), the planets, midpoints,
    ''' cycle and presentation go into the shared settings, and frm1 (graphic) or frmAspektyW
    ''' (table) is opened.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim i As Short
        ' The three arrays map control index i to planet number i + 1 in pewu and pew; nmi has 18
        ' entries, one more than the planet lists, matching the 0 to 17 range of planetaMid.
        Dim nam() As CheckBox = {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8,
            chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, chkPlaneta14, chkPlaneta15, chkPlaneta16}
        Dim nak() As RadioButton = {optPlaneta0, optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, optPlaneta8,
            optPlaneta9, optPlaneta10, optPlaneta11, optPlaneta12, optPlaneta13, optPlaneta14, optPlaneta15, optPlaneta16}
        Dim nmi() As CheckBox = {chkPlanetaMid0, chkPlanetaMid1, chkPlanetaMid2, chkPlanetaMid3, chkPlanetaMid4, chkPlanetaMid5, chkPlanetaMid6,
            chkPlanetaMid7, chkPlanetaMid8, chkPlanetaMid9, chkPlanetaMid10, chkPlanetaMid11, chkPlanetaMid12, chkPlanetaMid13, chkPlanetaMid14,
            chkPlanetaMid15, chkPlanetaMid16, chkPlanetaMid17}

        blokHarmon = 1 : blokdat = False
        SprawdzDaty()
        grafik = optPrezentacjaGraficzna.Checked
        har = txtHarmon1.Value
        ' Worked example: 2 degrees and 30 minutes give orb = 2 + 30/60 = 2.5.
        orb1 = lblStopnie.Value : orb2 = lblMinuty.Value : orb = orb1 + CSng(orb2 / 60)
        ' CShort(True) is -1 in VB, so AktForm is 3 for the graphic chart and 1 for the table;
        ' tabele below uses the same trick, giving 2 and 1.
        AktForm = 1 - 2 * CShort(grafik)
        wysTra = False : helio = False : bw = "" : czas = 0 : ew = "t"
        pw = 0 : pew = 0
        ' pewu is cleared for 1 to 17 before either branch marks planets, so no choice from an
        ' earlier run survives; index 0 is not touched.
        For i = 1 To 17
            pewu(i) = False
        Next
        For i = 0 To 17
            ' A disabled midpoint box counts as unchecked even if its tick is still set.
            planetaMid(i) = nmi(i).Checked And nmi(i).Enabled
        Next
        If optKoniunkcje.Checked Then
            ' One transiting planet against the natal midpoints.
            odkryj = "koniunkcje" : easp = 0 : jas = 0
            ' If no radio button is checked, pw and pew stay 0 and no pewu entry is set; if
            ' optPlaneta4 is checked, pw = 1, pew = 5 and pewu(5) is set.
            For i = 0 To 16
                If nak(i).Checked Then pw = 1 : pew = i + 1 : pewu(i + 1) = True
            Next
        Else
            If optMidpunkty.Checked Then odkryj = "midpunkty" Else odkryj = "planety"
            easp = 1
            ' pw counts the enabled, checked planets and pew keeps the first of them; ticking
            ' chkPlaneta2 and chkPlaneta7 gives pw = 2, pew = 3, and sets pewu(3) and pewu(8).
            For i = 0 To 16
                If nam(i).Checked And nam(i).Enabled Then
                    pw += 1 : pewu(i + 1) = True
                    If pew = 0 Then pew = i + 1
                End If
            Next
            ' With nothing chosen the first planet is forced on and its box ticked, so this mode
            ' always ends with at least one planet.
            If pw = 0 Then pw = 1 : pew = 1 : pewu(1) = True : nam(0).Checked = True
            ' jas 4 draws the conjunction lines, 1 only the natal positions.
            linieAspPla = chkLinie.Checked And chkLinie.Enabled
            If linieAspPla Then jas = 4 Else jas = 1
        End If
        If grafik Then
            ' Graphic cycle codes run from 6 for daily down to 1, which is the fallback when no
            ' other cycle option is checked.
            rw = 2 : kw = 4
            If optDzienny.Checked Then
                cykl = 6
            ElseIf optMiesięczny.Checked Then
                cykl = 5
            ElseIf optRoczny.Checked Then
                cykl = 4
            ElseIf opt12letni.Checked Then
                cykl = 3
            ElseIf opt25letni.Checked Then
                cykl = 2
            Else : cykl = 1
            End If
            ' cww is "t" only when the period frame is enabled and the half box is ticked; the
            ' multi-year cycle handlers disable that frame.
            If fraOkres.Enabled And chkPolowa.Checked Then cww = "t" Else cww = "n"
        Else
            ' The table presentation offers only day, month or the fallback code 4 as its cycle.
            If optMinutowa.Checked Then kw = 3 Else kw = 1
            If optKalendarzowy.Checked Then
                rw = 2
            ElseIf optOkreslony.Checked Then
                rw = 3
            Else : rw = 4
            End If
            If optDzień.Checked Then
                cykl = 6
            ElseIf optMiesiąc.Checked Then
                cykl = 5
            Else : cykl = 4
            End If
            etra = 2 : partra = ""
        End If
        ' These copies are taken after SprawdzDaty has run, so the start and current dates both
        ' get whatever d, m and y hold at that point.
        dp = d : mp = m : yp = y
        ytd = y : mtd = m : dtd = d
        gFlag = 2
        tabele = 1 - CShort(grafik)
        unic = uniw
        okresowe = "t"
        ' Both this form and frmAstrolog are hidden before the result form is shown, and
        ' frmAstrolog is shown again afterwards; wloz is set before frm1 is shown, and wpiszTytuł
        ' runs only after frmAspektyW is shown.
        Me.Hide()
        My.Forms.frmAstrolog.Hide()
        If grafik Then
            wloz = True
            My.Forms.frm1.Show()
        Else
            My.Forms.frmAspektyW.Show()
            wpiszTytuł()
        End If
        My.Forms.frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' The table counterpart of optPrezentacjaGraficzna_Click: the table frames and the midpoint
    ''' choice, with the titles that Activated gives the table presentation.
    ''' </summary>
    Private Sub optPrezentacjaTabelaryczna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optPrezentacjaTabelaryczna.Click
        optPrezentacjaTabelaryczna.ForeColor = Color.Gold
        optPrezentacjaGraficzna.ForeColor = wybraneTlo_tekst
        fraPrezentacjaTabelaryczna.Enabled = True
        fraPrezentacjaGraficzna.Enabled = False
        fraGraficzne.Visible = False
        fraMidpunkty.Visible = True : fraMidpunkty.Enabled = True
        fraCyklOkres.Enabled = True
        fraOkresCzasu.Enabled = True
        fraOkres.Enabled = False
        fraCykl.Enabled = False
        odkryj = "midpunkty"
        ' Only the first 14 characters of horoskop are compared; a match selects the direction
        ' titles, anything else the transit titles.
        If Mid(horoskop, 1, 14) = "okresharmondyr" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE TABELARYCZNE DO MIDPUNKTÓW NATALNYCH"
            fraTabelaryczne.Text = "Wybór planet dyrekcyjnych"
        Else
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY TABELARYCZNE DO MIDPUNKTÓW NATALNYCH"
            fraTabelaryczne.Text = "Wybór planet tranzytujących"
        End If
        grafik = False
        blokdat = False
        SprawdzDaty()
    End Sub

    ' The multi-year cycles, as optMiesięczny_Click and optRoczny_Click: cycle codes 3, 2 and 1
    ' (as frmPlanety.cmdOk numbers them), without the period frame (as frmPlanety's opt12letni).
    Private Sub opt12letni_Click(ByVal sender As Object, ByVal e As EventArgs) Handles opt12letni.Click
        fraOkres.Enabled = False : cykl = 3 : blokdat = False
        SprawdzDaty()
        ' SprawdzLinie is skipped in conjunction mode, where cmdOk_Click never reads chkLinie
        ' either.
        If Not optKoniunkcje.Checked Then SprawdzLinie()
    End Sub

    Private Sub opt25letni_Click(ByVal sender As Object, ByVal e As EventArgs) Handles opt25letni.Click
        fraOkres.Enabled = False : cykl = 2 : blokdat = False
        SprawdzDaty()
        If Not optKoniunkcje.Checked Then SprawdzLinie()
    End Sub

    Private Sub opt100letni_Click(ByVal sender As Object, ByVal e As EventArgs) Handles opt100letni.Click
        fraOkres.Enabled = False : cykl = 1 : blokdat = False
        SprawdzDaty()
        If Not optKoniunkcje.Checked Then SprawdzLinie()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so only the
    ''' checked one turns gold and recomputes the dates, while the other reverts to
    ''' wybraneTlo_tekst.
    ''' </summary>
    Private Sub opt12letni_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opt12letni.CheckedChanged
        If opt12letni.Checked = True Then
            opt12letni.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            opt12letni.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optDzienny_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDzienny.CheckedChanged
        If optDzienny.Checked = True Then
            optDzienny.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optDzienny.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    Private Sub optRoczny_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optRoczny.CheckedChanged
        If optRoczny.Checked = True Then
            optRoczny.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optRoczny.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ' The table period kinds, as frmPlanety numbers them in rw.
    Private Sub optKalendarzowy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optKalendarzowy.Click
        ' cmdOk_Click sets rw again from these buttons in table mode and fixes it to 2 in graphic
        ' mode, so the value set here only matters until then.
        rw = 2
    End Sub

    Private Sub optOkreslony_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optOkreslony.Click
        rw = 3
    End Sub

    Private Sub optDowolny_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optDowolny.Click
        rw = 4
    End Sub

    ''' <summary>
    ''' The harmonic and its orb, as frmDane.txtHarmon1_ValueChanged: a higher harmonic caps the orb.
    ''' </summary>
    Private Sub txtHarmon1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtHarmon1.ValueChanged
        har = txtHarmon1.Value
        orb1 = lblStopnie.Value
        orb2 = lblMinuty.Value
        orb = orb1 + CSng(orb2 / 60)
        ' Harmonic 2 always resets the orb to 1°30', even a smaller one, while the other cases
        ' only lower an orb above their limit; harmonic 5 with 1°0' gives orb 1 > 40/60, so it
        ' becomes 0°40', and harmonic 1 keeps its orb.
        If har = 2 Then
            orb1 = 1 : orb2 = 30
        ElseIf har = 3 And orb > 1 Then
            orb1 = 1 : orb2 = 0
        ElseIf har = 4 And orb > 50 / 60 Then
            orb1 = 0 : orb2 = 50
        ElseIf har = 5 And orb > 40 / 60 Then
            orb1 = 0 : orb2 = 40
        ElseIf har = 6 And orb > 30 / 60 Then
            orb1 = 0 : orb2 = 30
        ElseIf har > 6 And har < 11 And orb > 20 / 60 Then
            orb1 = 0 : orb2 = 20
        ElseIf har >= 11 And har < 15 And orb > 15 / 60 Then
            orb1 = 0 : orb2 = 15
        ElseIf har >= 15 And har < 20 And orb > 10 / 60 Then
            orb1 = 0 : orb2 = 10
        ElseIf har > 20 Then
            orb1 = 0 : orb2 = 5
        End If
        ' Writing a new value raises the controls' ValueChanged handlers, which copy it back into
        ' orb1 and orb2; orb itself still holds the uncapped value until cmdOk_Click recomputes
        ' it.
        lblStopnie.Value = orb1
        lblMinuty.Value = orb2
        ' The cycles allowed depend on har.
        If optPrezentacjaGraficzna.Checked Then SprawdzCykl()
    End Sub

    Private Sub lblStopnie_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblStopnie.ValueChanged
        ' Keeps orb1 in step when the user edits the degrees directly; orb is not updated here,
        ' because cmdOk_Click derives it from both controls.
        orb1 = CByte(lblStopnie.Value)
    End Sub

    Private Sub lblMinuty_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblMinuty.ValueChanged
        ' The minutes counterpart of lblStopnie_ValueChanged, keeping orb2 in step with the
        ' control.
        orb2 = CByte(lblMinuty.Value)
    End Sub
End Class
