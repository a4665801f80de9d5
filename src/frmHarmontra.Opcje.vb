' Handle the option controls of the frmHarmontra form, keeping each radio button and check box's
' text colour in step with its state and re-running shared checks when a choice changes. Choosing
' a period option clears blokdat and calls SprawdzDaty, while the month and year radios also write
' the shared cykl value and relabel the precision and range options. Mode and presentation changes
' call SprawdzChecki and SprawdzCykl. The graphical-presentation click sets frame availability,
' the odkryj mode string, the frmAstrolog caption and grafik from the checked mode and the
' horoskop string. Selections of boxes 12 and 13 are pruned when other planet boxes are checked in
' the okresharmontra case.
Partial Public Class frmHarmontra
    Inherits Form

    ''' <summary>
    ''' Selecting this period option highlights it, clears blokdat and calls SprawdzDaty so the
    ''' dates are checked again with that flag off. Deselection only restores the normal colour from
    ''' wybraneTlo_tekst. The same pattern is used by opt100letni, optMiesięczny, optKalendarzowy,
    ''' optOkreslony and optDowolny.
    ''' </summary>
    Private Sub opt25letni_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opt25letni.CheckedChanged
        If opt25letni.Checked = True Then
            opt25letni.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            opt25letni.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' As with opt25letni, the date check runs only when this option becomes checked, never when it
    ''' is cleared.
    ''' </summary>
    Private Sub opt100letni_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opt100letni.CheckedChanged
        If opt100letni.Checked = True Then
            opt100letni.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            opt100letni.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Same period-option pattern: the check step and blokdat reset happen only on the checked
    ''' side.
    ''' </summary>
    Private Sub optMiesięczny_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMiesięczny.CheckedChanged
        If optMiesięczny.Checked = True Then
            optMiesięczny.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optMiesięczny.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Month cycle. cykl is assigned 5 before the Checked test, so the assignment happens both when
    ''' this radio is checked and when it is cleared.
    ''' </summary>
    Private Sub optMiesiąc_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMiesiąc.CheckedChanged
        cykl = 5
        If optMiesiąc.Checked = True Then
            optMiesiąc.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optMiesiąc.ForeColor = wybraneTlo_tekst
        End If

        ' Relabels optWierszowa and optDowolny to the finer wording (approximate to 1 hour,
        ' 10-year) when the month cycle is chosen, and back to 1 day and 100-year otherwise. Only
        ' the captions change, not which option is selected.
        If optMiesiąc.Checked Then
            optWierszowa.Text = "Przybliżona do 1 godz."
            optDowolny.Text = "10 - letni"
        Else
            optWierszowa.Text = "Przybliżona do 1 dnia"
            optDowolny.Text = "100 - letni"
        End If
    End Sub


    ''' <summary>
    ''' Year cycle, with cykl = 4 assigned on both check and uncheck, like optMiesiąc does with 5.
    ''' </summary>
    Private Sub optRok_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optRok.CheckedChanged
        cykl = 4
        If optRok.Checked = True Then
            optRok.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optRok.ForeColor = wybraneTlo_tekst
        End If
        ' These captions depend on optMiesiąc.Checked rather than on optRok. This handler relabels
        ' optMinutowa, between 1 minute and 1 hour wording, together with optDowolny.
        If optMiesiąc.Checked = True Then
            optMinutowa.Text = "Dokładna do 1 minuty"
            optDowolny.Text = "10 - letni"
        Else
            optMinutowa.Text = "Dokładna do 1 godz."
            optDowolny.Text = "100 - letni"
        End If
    End Sub


    ''' <summary>
    ''' Clicking the option for planet 17 only re-runs SprawdzCykl, so the cycle check sees the new
    ''' selection.
    ''' </summary>
    Private Sub optPlaneta17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta17.Click
        SprawdzCykl()
    End Sub


    ''' <summary>
    ''' Click rule for box 17. Its effect depends on whether graphical or tabular presentation is
    ''' active.
    ''' </summary>
    Private Sub chkPlaneta17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta17.Click
        If optPrezentacjaGraficzna.Checked Then
            ' In graphical presentation with horoskop okresharmontra and box 14 checked, boxes 12
            ' and 13 are cleared before the cycle check runs.
            If chkPlaneta14.Checked And horoskop = "okresharmontra" Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
            SprawdzCykl()
        Else
            ' The year cycle is allowed only when minute precision is off and either box 1 is
            ' clear or horoskop starts with okresharmondyr. VB And and Or do not short-circuit, so
            ' Substring(0, 14) always runs and horoskop must hold at least 14 characters. Example:
            ' okresharmondyrsol gives the prefix okresharmondyr, so with optMinutowa clear the
            ' year cycle stays enabled even with box 1 checked. For okresharmontra with box 1
            ' checked, it is disabled.
            optRok.Enabled = Not optMinutowa.Checked And (Not chkPlaneta1.Checked Or horoskop.Substring(0, 14) = "okresharmondyr")
            ' When the year cycle is disabled, the month cycle is forced on. Setting Checked
            ' raises optMiesiąc_CheckedChanged, which sets cykl to 5, clears blokdat, calls
            ' SprawdzDaty and relabels the options.
            If optRok.Enabled = False Then
                If optMiesiąc.Checked = False Then
                    optMiesiąc.Checked = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Switches the form into graphical presentation. It configures the dependent frames, captions
    ''' and selection rules for the checked mode (planets, midpoints, conjunctions or none) and for
    ''' horoskop.
    ''' </summary>
    Private Sub optPrezentacjaGraficzna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optPrezentacjaGraficzna.Click
        Dim i As Integer
        ' czek(16) has 17 slots, indices 0 to 16, each holding the chkPlaneta box of the same
        ' number so the boxes can be counted in loops. chkPlaneta17 is not in the array.
        Dim czek(16) As CheckBox
        czek(0) = chkPlaneta0
        czek(1) = chkPlaneta1
        czek(2) = chkPlaneta2
        czek(3) = chkPlaneta3
        czek(4) = chkPlaneta4
        czek(5) = chkPlaneta5
        czek(6) = chkPlaneta6
        czek(7) = chkPlaneta7
        czek(8) = chkPlaneta8
        czek(9) = chkPlaneta9
        czek(10) = chkPlaneta10
        czek(11) = chkPlaneta11
        czek(12) = chkPlaneta12
        czek(13) = chkPlaneta13
        czek(14) = chkPlaneta14
        czek(15) = chkPlaneta15
        czek(16) = chkPlaneta16

        ' The graphical frame is enabled and the tabular frame disabled. fraGraficzne is usable
        ' only for conjunctions and hidden for midpoints, where fraMidpunkty is shown and enabled
        ' instead. The lines box is offered in every mode except conjunctions.
        optPrezentacjaGraficzna.ForeColor = Color.Gold
        optPrezentacjaTabelaryczna.ForeColor = wybraneTlo_tekst
        fraPrezentacjaTabelaryczna.Enabled = False
        fraPrezentacjaGraficzna.Enabled = True
        fraGraficzne.Enabled = optKoniunkcje.Checked
        fraGraficzne.Visible = Not optMidpunkty.Checked
        fraMidpunkty.Enabled = optMidpunkty.Checked
        fraMidpunkty.Visible = optMidpunkty.Checked
        chkLinie.Enabled = Not optKoniunkcje.Checked
        ' In graphical presentation, the cycle-period and time-range frames are locked, while
        ' fraOkres and fraCykl stay editable.
        fraCyklOkres.Enabled = False
        fraOkresCzasu.Enabled = False
        fraOkres.Enabled = True
        fraCykl.Enabled = True

        ' The checked mode sets odkryj to planety, midpunkty, koniunkcje or an empty string and
        ' highlights that mode's radio. It also writes a matching caption to frmAstrolog and a
        ' title to fraTabelaryczne. Transit captions are used when horoskop equals okresharmontra,
        ' and direction captions otherwise.
        If optPlanety.Checked = True Then
            optPlanety.ForeColor = Color.Gold
            odkryj = "planety"
            If horoskop = "okresharmontra" Then
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY GRAFICZNE DO PLANET NATALNYCH"
            Else
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE GRAFICZNE DO PLANET NATALNYCH"
            End If
            fraTabelaryczne.Text = "Wybór planet tranzytujących"
        Else
            If optMidpunkty.Checked = True Then
                optMidpunkty.ForeColor = Color.Gold
                odkryj = "midpunkty"
                If horoskop = "okresharmontra" Then
                    fraTabelaryczne.Text = "Wybór planet tranzytujących"
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY GRAFICZNE DO MIDPUNKTÓW NATALNYCH"
                Else
                    fraTabelaryczne.Text = "Wybór planet dyrekcyjnych"
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE DYREKCJE GRAFICZNE DO MIDPUNKTÓW NATALNYCH"
                End If
            Else
                If optKoniunkcje.Checked = True Then
                    optKoniunkcje.ForeColor = Color.Gold
                    odkryj = "koniunkcje"
                    If horoskop = "okresharmontra" Then
                        frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOW HARMONICZNE KONIUNKCJE TRANZYTOWE DO MIDPUNKTÓW NATALNYCH"
                    Else
                        frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOW HARMONICZNE KONIUNKCJE DYREKCYJNE DO MIDPUNKTÓW NATALNYCH"
                    End If
                    fraTabelaryczne.Text = "Planety tworzące midpunkty natalne"
                Else
                    ' With no mode checked, odkryj is empty and the caption is picked from three
                    ' exact horoskop values. Any other value leaves frmAstrolog.Text as it was.
                    odkryj = ""
                    If horoskop = "okresharmontra" Then
                        frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE TRANZYTY GRAFICZNE"
                    ElseIf horoskop = "okresharmondyrpry" Then
                        frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE GRAFICZNE DYREKCJE PRYMARNE"
                    ElseIf horoskop = "okresharmondyrsol" Then
                        frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: OKRESOWE HARMONICZNE GRAFICZNE DYREKCJE ŁUKU SOLARNEGO"
                    End If
                    fraTabelaryczne.Text = "Planety tworzące midpunkty natalne"
                End If
            End If
        End If

        ' grafik is set before SprawdzCykl runs, so the cycle check sees graphical presentation.
        grafik = True
        ' Boxes 12 and 13 are disabled only for conjunctions when horoskop does not start with
        ' okresharmondyr. Because Or evaluates both sides, the same 14-character precondition
        ' applies here. Example: conjunctions with okresharmontra gives Not True Or False, so both
        ' boxes are disabled.
        chkPlaneta12.Enabled = Not optKoniunkcje.Checked Or horoskop.Substring(0, 14) = "okresharmondyr"
        chkPlaneta13.Enabled = Not optKoniunkcje.Checked Or horoskop.Substring(0, 14) = "okresharmondyr"
        SprawdzCykl()

        ' For okresharmontra, boxes 12 and 13 stay checked only when no other planet box is
        ' checked. pw counts checked boxes 0 to 11 and 14 to 16, skipping 12 and 13. Example:
        ' boxes 3 and 12 checked gives pw = 1, so 12 and 13 are cleared; only 12 and 13 checked
        ' gives pw = 0, and they are kept. pw is a shared field, so the count remains after this
        ' handler.
        If horoskop = "okresharmontra" And (chkPlaneta12.Checked = True Or chkPlaneta13.Checked = True) Then
            pw = 0
            For i = 0 To 11
                If czek(i).Checked = True Then pw = pw + 1
            Next i
            For i = 14 To 16
                If czek(i).Checked = True Then pw = pw + 1
            Next i
            If pw > 0 Then
                chkPlaneta12.Checked = False
                chkPlaneta13.Checked = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same period-option pattern, except the date check runs before the colour change.
    ''' </summary>
    Private Sub optKalendarzowy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optKalendarzowy.CheckedChanged
        If optKalendarzowy.Checked = True Then
            blokdat = False
            SprawdzDaty()
            optKalendarzowy.ForeColor = Color.Gold
        Else
            optKalendarzowy.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Same period-option pattern: blokdat is cleared and dates rechecked only when this option
    ''' becomes checked.
    ''' </summary>
    Private Sub optOkreslony_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optOkreslony.CheckedChanged
        If optOkreslony.Checked = True Then
            optOkreslony.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optOkreslony.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' rw is set to 4 before the Checked test, so it is assigned whether this option is being
    ''' checked or cleared. The rest follows the other period options.
    ''' </summary>
    Private Sub optDowolny_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDowolny.CheckedChanged
        rw = 4
        If optDowolny.Checked = True Then
            optDowolny.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optDowolny.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Colour-only handler: gold when checked, wybraneTlo_tekst when not. No field is updated, and
    ''' its Enabled state is set elsewhere from optKoniunkcje.
    ''' </summary>
    Private Sub chkLinie_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLinie.CheckedChanged
        If chkLinie.Checked = True Then
            chkLinie.ForeColor = Color.Gold
        Else
            chkLinie.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Each chkPlaneta box from 0 to 17 has a handler of this form that only recolours the box. The
    ''' selection rules touching boxes 1, 12, 13, 14 and 17 are in the click handlers above.
    ''' </summary>
    Private Sub chkPlaneta0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta0.CheckedChanged
        If chkPlaneta0.Checked = True Then
            chkPlaneta0.ForeColor = Color.Gold
        Else
            chkPlaneta0.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta1.CheckedChanged
        If chkPlaneta1.Checked = True Then
            chkPlaneta1.ForeColor = Color.Gold
        Else
            chkPlaneta1.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta2.CheckedChanged
        If chkPlaneta2.Checked = True Then
            chkPlaneta2.ForeColor = Color.Gold
        Else
            chkPlaneta2.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta3.CheckedChanged
        If chkPlaneta3.Checked = True Then
            chkPlaneta3.ForeColor = Color.Gold
        Else
            chkPlaneta3.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta4.CheckedChanged
        If chkPlaneta4.Checked = True Then
            chkPlaneta4.ForeColor = Color.Gold
        Else
            chkPlaneta4.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta5.CheckedChanged
        If chkPlaneta5.Checked = True Then
            chkPlaneta5.ForeColor = Color.Gold
        Else
            chkPlaneta5.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta6.CheckedChanged
        If chkPlaneta6.Checked = True Then
            chkPlaneta6.ForeColor = Color.Gold
        Else
            chkPlaneta6.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta7.CheckedChanged
        If chkPlaneta7.Checked = True Then
            chkPlaneta7.ForeColor = Color.Gold
        Else
            chkPlaneta7.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta8.CheckedChanged
        If chkPlaneta8.Checked = True Then
            chkPlaneta8.ForeColor = Color.Gold
        Else
            chkPlaneta8.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta9.CheckedChanged
        If chkPlaneta9.Checked = True Then
            chkPlaneta9.ForeColor = Color.Gold
        Else
            chkPlaneta9.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta10.CheckedChanged
        If chkPlaneta10.Checked = True Then
            chkPlaneta10.ForeColor = Color.Gold
        Else
            chkPlaneta10.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta11_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta11.CheckedChanged
        If chkPlaneta11.Checked = True Then
            chkPlaneta11.ForeColor = Color.Gold
        Else
            chkPlaneta11.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta12_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta12.CheckedChanged
        If chkPlaneta12.Checked = True Then
            chkPlaneta12.ForeColor = Color.Gold
        Else
            chkPlaneta12.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta13_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta13.CheckedChanged
        If chkPlaneta13.Checked = True Then
            chkPlaneta13.ForeColor = Color.Gold
        Else
            chkPlaneta13.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta14.CheckedChanged
        If chkPlaneta14.Checked = True Then
            chkPlaneta14.ForeColor = Color.Gold
        Else
            chkPlaneta14.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta15_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta15.CheckedChanged
        If chkPlaneta15.Checked = True Then
            chkPlaneta15.ForeColor = Color.Gold
        Else
            chkPlaneta15.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta16_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta16.CheckedChanged
        If chkPlaneta16.Checked = True Then
            chkPlaneta16.ForeColor = Color.Gold
        Else
            chkPlaneta16.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlaneta17_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlaneta17.CheckedChanged
        If chkPlaneta17.Checked = True Then
            chkPlaneta17.ForeColor = Color.Gold
        Else
            chkPlaneta17.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Colour-only; the checked state is not copied into any field here.
    ''' </summary>
    Private Sub chkPolowa_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPolowa.CheckedChanged
        If chkPolowa.Checked = True Then
            chkPolowa.ForeColor = Color.Gold
        Else
            chkPolowa.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' chkPlanetaMid0 to chkPlanetaMid17 repeat the same colour-only pattern. None of them calls
    ''' SprawdzChecki or SprawdzCykl.
    ''' </summary>
    Private Sub chkPlanetaMid0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid0.CheckedChanged
        If chkPlanetaMid0.Checked = True Then
            chkPlanetaMid0.ForeColor = Color.Gold
        Else
            chkPlanetaMid0.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid1.CheckedChanged
        If chkPlanetaMid1.Checked = True Then
            chkPlanetaMid1.ForeColor = Color.Gold
        Else
            chkPlanetaMid1.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid2.CheckedChanged
        If chkPlanetaMid2.Checked = True Then
            chkPlanetaMid2.ForeColor = Color.Gold
        Else
            chkPlanetaMid2.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid3.CheckedChanged
        If chkPlanetaMid3.Checked = True Then
            chkPlanetaMid3.ForeColor = Color.Gold
        Else
            chkPlanetaMid3.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid4.CheckedChanged
        If chkPlanetaMid4.Checked = True Then
            chkPlanetaMid4.ForeColor = Color.Gold
        Else
            chkPlanetaMid4.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid5.CheckedChanged
        If chkPlanetaMid5.Checked = True Then
            chkPlanetaMid5.ForeColor = Color.Gold
        Else
            chkPlanetaMid5.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid6.CheckedChanged
        If chkPlanetaMid6.Checked = True Then
            chkPlanetaMid6.ForeColor = Color.Gold
        Else
            chkPlanetaMid6.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid7.CheckedChanged
        If chkPlanetaMid7.Checked = True Then
            chkPlanetaMid7.ForeColor = Color.Gold
        Else
            chkPlanetaMid7.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid8.CheckedChanged
        If chkPlanetaMid8.Checked = True Then
            chkPlanetaMid8.ForeColor = Color.Gold
        Else
            chkPlanetaMid8.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid9.CheckedChanged
        If chkPlanetaMid9.Checked = True Then
            chkPlanetaMid9.ForeColor = Color.Gold
        Else
            chkPlanetaMid9.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid10.CheckedChanged
        If chkPlanetaMid10.Checked = True Then
            chkPlanetaMid10.ForeColor = Color.Gold
        Else
            chkPlanetaMid10.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid11_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid11.CheckedChanged
        If chkPlanetaMid11.Checked = True Then
            chkPlanetaMid11.ForeColor = Color.Gold
        Else
            chkPlanetaMid11.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid12_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid12.CheckedChanged
        If chkPlanetaMid12.Checked = True Then
            chkPlanetaMid12.ForeColor = Color.Gold
        Else
            chkPlanetaMid12.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid13_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid13.CheckedChanged
        If chkPlanetaMid13.Checked = True Then
            chkPlanetaMid13.ForeColor = Color.Gold
        Else
            chkPlanetaMid13.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid14.CheckedChanged
        If chkPlanetaMid14.Checked = True Then
            chkPlanetaMid14.ForeColor = Color.Gold
        Else
            chkPlanetaMid14.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid15_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid15.CheckedChanged
        If chkPlanetaMid15.Checked = True Then
            chkPlanetaMid15.ForeColor = Color.Gold
        Else
            chkPlanetaMid15.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid16_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid16.CheckedChanged
        If chkPlanetaMid16.Checked = True Then
            chkPlanetaMid16.ForeColor = Color.Gold
        Else
            chkPlanetaMid16.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub chkPlanetaMid17_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanetaMid17.CheckedChanged
        If chkPlanetaMid17.Checked = True Then
            chkPlanetaMid17.ForeColor = Color.Gold
        Else
            chkPlanetaMid17.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' optPlaneta handlers likewise only recolour their radio.
    ''' </summary>
    Private Sub optPlaneta0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta0.CheckedChanged
        If optPlaneta0.Checked = True Then
            optPlaneta0.ForeColor = Color.Gold
        Else
            optPlaneta0.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta1.CheckedChanged
        If optPlaneta1.Checked = True Then
            optPlaneta1.ForeColor = Color.Gold
        Else
            optPlaneta1.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta2.CheckedChanged
        If optPlaneta2.Checked = True Then
            optPlaneta2.ForeColor = Color.Gold
        Else
            optPlaneta2.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta3.CheckedChanged
        If optPlaneta3.Checked = True Then
            optPlaneta3.ForeColor = Color.Gold
        Else
            optPlaneta3.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta4.CheckedChanged
        If optPlaneta4.Checked = True Then
            optPlaneta4.ForeColor = Color.Gold
        Else
            optPlaneta4.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta5.CheckedChanged
        If optPlaneta5.Checked = True Then
            optPlaneta5.ForeColor = Color.Gold
        Else
            optPlaneta5.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta6.CheckedChanged
        If optPlaneta6.Checked = True Then
            optPlaneta6.ForeColor = Color.Gold
        Else
            optPlaneta6.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta7.CheckedChanged
        If optPlaneta7.Checked = True Then
            optPlaneta7.ForeColor = Color.Gold
        Else
            optPlaneta7.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta8.CheckedChanged
        If optPlaneta8.Checked = True Then
            optPlaneta8.ForeColor = Color.Gold
        Else
            optPlaneta8.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta9.CheckedChanged
        If optPlaneta9.Checked = True Then
            optPlaneta9.ForeColor = Color.Gold
        Else
            optPlaneta9.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta10.CheckedChanged
        If optPlaneta10.Checked = True Then
            optPlaneta10.ForeColor = Color.Gold
        Else
            optPlaneta10.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta11_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta11.CheckedChanged
        If optPlaneta11.Checked = True Then
            optPlaneta11.ForeColor = Color.Gold
        Else
            optPlaneta11.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta14.CheckedChanged
        If optPlaneta14.Checked = True Then
            optPlaneta14.ForeColor = Color.Gold
        Else
            optPlaneta14.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta15_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta15.CheckedChanged
        If optPlaneta15.Checked = True Then
            optPlaneta15.ForeColor = Color.Gold
        Else
            optPlaneta15.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optPlaneta16_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta16.CheckedChanged
        If optPlaneta16.Checked = True Then
            optPlaneta16.ForeColor = Color.Gold
        Else
            optPlaneta16.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' For optPlaneta17, the separate Click handler above also runs SprawdzCykl.
    ''' </summary>
    Private Sub optPlaneta17_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlaneta17.CheckedChanged
        If optPlaneta17.Checked = True Then
            optPlaneta17.ForeColor = Color.Gold
        Else
            optPlaneta17.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Conjunction mode: the colour is set first, then SprawdzChecki and SprawdzCykl run. chkLinie
    ''' is not updated here; the midpoint and planet handlers set it from optKoniunkcje.Checked when
    ''' they fire.
    ''' </summary>
    Private Sub optKoniunkcje_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optKoniunkcje.CheckedChanged
        If optKoniunkcje.Checked = True Then
            optKoniunkcje.ForeColor = Color.Gold
        Else
            optKoniunkcje.ForeColor = wybraneTlo_tekst
        End If
        SprawdzChecki()
        SprawdzCykl()

    End Sub


    ''' <summary>
    ''' SprawdzChecki and SprawdzCykl run before the colour change. chkLinie is then disabled
    ''' whenever optKoniunkcje is checked, matching the rule in optPrezentacjaGraficzna_Click.
    ''' </summary>
    Private Sub optMidpunkty_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMidpunkty.CheckedChanged
        SprawdzChecki()
        SprawdzCykl()
        If optMidpunkty.Checked = True Then
            optMidpunkty.ForeColor = Color.Gold
        Else
            optMidpunkty.ForeColor = wybraneTlo_tekst
        End If
        chkLinie.Enabled = Not optKoniunkcje.Checked
    End Sub


    ''' <summary>
    ''' Same order as the midpoint handler: checks first, then colour, then chkLinie availability
    ''' from the conjunction state.
    ''' </summary>
    Private Sub optPlanety_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPlanety.CheckedChanged
        SprawdzChecki()
        SprawdzCykl()
        If optPlanety.Checked = True Then
            optPlanety.ForeColor = Color.Gold
        Else
            optPlanety.ForeColor = wybraneTlo_tekst
        End If
        chkLinie.Enabled = Not optKoniunkcje.Checked
    End Sub


    ''' <summary>
    ''' Both presentation handlers share one body keyed on optPrezentacjaTabelaryczna.Checked.
    ''' Whichever of the pair raises the event, the colours, frame enabling and grafik follow the
    ''' tabular radio's state. SprawdzCykl then runs with the updated grafik.
    ''' </summary>
    Private Sub optPrezentacjaTabelaryczna_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPrezentacjaTabelaryczna.CheckedChanged
        If optPrezentacjaTabelaryczna.Checked = True Then
            optPrezentacjaTabelaryczna.ForeColor = Color.Gold
            fraPrezentacjaTabelaryczna.Enabled = True
            optPrezentacjaGraficzna.ForeColor = wybraneTlo_tekst
            fraPrezentacjaGraficzna.Enabled = False
            grafik = False
        Else
            optPrezentacjaGraficzna.ForeColor = Color.Gold
            fraPrezentacjaGraficzna.Enabled = True
            optPrezentacjaTabelaryczna.ForeColor = wybraneTlo_tekst
            fraPrezentacjaTabelaryczna.Enabled = False
            grafik = True
        End If
        SprawdzCykl()
    End Sub


    ''' <summary>
    ''' Mirror of the tabular handler. The test is on optPrezentacjaTabelaryczna, not on this radio,
    ''' so both handlers give the same result for the same state.
    ''' </summary>
    Private Sub optPrezentacjaGraficzna_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPrezentacjaGraficzna.CheckedChanged
        If optPrezentacjaTabelaryczna.Checked = True Then
            optPrezentacjaTabelaryczna.ForeColor = Color.Gold
            fraPrezentacjaTabelaryczna.Enabled = True
            optPrezentacjaGraficzna.ForeColor = wybraneTlo_tekst
            fraPrezentacjaGraficzna.Enabled = False
            grafik = False
        Else
            optPrezentacjaGraficzna.ForeColor = Color.Gold
            fraPrezentacjaGraficzna.Enabled = True
            optPrezentacjaTabelaryczna.ForeColor = wybraneTlo_tekst
            fraPrezentacjaTabelaryczna.Enabled = False
            grafik = True
        End If
        SprawdzCykl()
    End Sub


    ''' <summary>
    ''' Colour-only; this option's caption is changed by optMiesiąc_CheckedChanged.
    ''' </summary>
    Private Sub optWierszowa_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optWierszowa.CheckedChanged
        If optWierszowa.Checked = True Then
            optWierszowa.ForeColor = Color.Gold
        Else
            optWierszowa.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' Colour-only; optMinutowa.Checked is read in chkPlaneta17_Click to decide whether the year
    ''' cycle is enabled, and its caption is set by optRok_CheckedChanged.
    ''' </summary>
    Private Sub optMinutowa_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMinutowa.CheckedChanged
        If optMinutowa.Checked Then
            optMinutowa.ForeColor = Color.Gold
        Else
            optMinutowa.ForeColor = wybraneTlo_tekst
        End If
    End Sub

End Class
