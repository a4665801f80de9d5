' Derives the enabled, checked, visible and highlight state of the planet-selection form's
' controls from form-level state (lw, aw, horoskop, grafik, aspefem, bezdomA, bezdom1, the wys
' flags) and from the radio buttons the user has picked. It first constrains the planet checkboxes
' and resets the degree, minute and sign boxes. Then one of three branches sets up the frames: lw
' "f", graphical presentation, or tabular presentation. These branches call SprawdzCykl or
' SprawdzOkres, and wektorek, obliczPW and UstawLinie run where their conditions hold. Next it
' picks the date picker format and repaints every frame Gold when enabled or checked and
' wybraneTlo_tekst otherwise. Last, it builds the frmAstrolog title and may rewrite horoskop, so
' each step reads state written by the steps before it.
Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rerun this after any option change, because every availability rule lives here. Each call
    ''' also clears planets 12 and 13 and resets the degree, minute and sign boxes, so user entries
    ''' there do not survive a refresh.
    ''' </summary>
    Public Sub UstawFramki()
        ' The planetoid checkbox is disabled on every call, whatever the mode.
        chkPlanetoidy.Enabled = False

        ' When wysCer is False, both planet 5 controls are also unchecked, so a selection the user
        ' can no longer change does not stay active.
        chkPlaneta5.Enabled = wysCer
        optPlaneta5.Enabled = wysCer
        If wysCer = False Then
            chkPlaneta5.Checked = False
            optPlaneta5.Checked = False
        End If

        ' The test lw = "o" And aw = "2" recurs throughout. Under it, planets 8, 9, 10, 11, 14, 15
        ' and 16 are removed and a fixed default set is forced further down.
        chkPlaneta10.Enabled = Not (lw = "o" And aw = "2")
        optPlaneta10.Enabled = Not (lw = "o" And aw = "2")

        If chkPlaneta10.Enabled = False Then chkPlaneta10.Checked = False
        If optPlaneta10.Enabled = False Then optPlaneta10.Checked = False

        ' The uncheck test below is the exact negation of this Enabled expression, so whenever
        ' planet 11 is disabled it is also cleared. Planets 15 and 16 follow the same pattern with
        ' their own flags.
        chkPlaneta11.Enabled = wysEri And Not (lw = "o" And aw = "2")
        optPlaneta11.Enabled = wysEri And Not (lw = "o" And aw = "2")

        If wysEri = False Or (lw = "o" And aw = "2") Then
            chkPlaneta11.Checked = False
            optPlaneta11.Checked = False
        End If

        chkPlaneta15.Enabled = wysCzK And Not (lw = "o" And aw = "2")
        optPlaneta15.Enabled = wysCzK And Not (lw = "o" And aw = "2")

        If wysCzK = False Or (lw = "o" And aw = "2") Then
            chkPlaneta15.Checked = False
            optPlaneta15.Checked = False
        End If

        chkPlaneta16.Enabled = wysChi And Not (lw = "o" And aw = "2")
        optPlaneta16.Enabled = wysChi And Not (lw = "o" And aw = "2")

        If wysChi = False Or (lw = "o" And aw = "2") Then
            chkPlaneta16.Checked = False
            optPlaneta16.Checked = False
        End If

        chkPlaneta0.Enabled = True
        ' Planet 1 is available unless row layout (optWierszowa) is chosen, except under the o/2
        ' combination. For example, with optWierszowa checked and lw = "t", it becomes disabled
        ' and is unchecked by the next line.
        chkPlaneta1.Enabled = (optWierszowa.Checked = False) Or (lw = "o" And aw = "2")

        If chkPlaneta1.Enabled = False Then chkPlaneta1.Checked = False
        ' Under the o/2 combination, planet 1's availability depends only on bezdomA and replaces
        ' the rule just applied.
        If lw = "o" And aw = "2" Then
            chkPlaneta1.Enabled = Not (bezdomA = "t")
            chkPlaneta14.Enabled = False
            chkPlaneta14.Checked = False
            optPlaneta1.Enabled = Not (bezdomA = "t")
            ' Only the Checked state of optPlaneta14 is cleared here; its Enabled state is left as
            ' it was.
            optPlaneta14.Checked = False
            chkPlaneta8.Enabled = False
            chkPlaneta9.Enabled = False
            chkPlaneta10.Enabled = False
            chkPlaneta11.Enabled = False
            chkPlaneta8.Checked = False
            chkPlaneta9.Checked = False
            chkPlaneta10.Checked = False
            chkPlaneta11.Checked = False
            optPlaneta8.Enabled = False
            optPlaneta9.Enabled = False
            optPlaneta10.Enabled = False
            optPlaneta11.Enabled = False

            optPlaneta8.Checked = False
            optPlaneta9.Checked = False
            optPlaneta10.Checked = False
            optPlaneta11.Checked = False

            ' A fixed default selection: planets 0 to 4 are checked and 6 and 7 are cleared. The
            ' Enabled state of these boxes is not touched.
            chkPlaneta0.Checked = True
            chkPlaneta1.Checked = True
            chkPlaneta2.Checked = True
            chkPlaneta3.Checked = True
            chkPlaneta4.Checked = True
            chkPlaneta6.Checked = False
            chkPlaneta7.Checked = False


        End If

        ' This second pass is needed because the block above can disable planet 1 and then check
        ' it. With bezdomA = "t", Enabled becomes False, Checked becomes True, and only this line
        ' clears it again.
        If chkPlaneta1.Enabled = False Then chkPlaneta1.Checked = False
        If optPlaneta1.Enabled = False Then optPlaneta1.Checked = False
        ' Planets 12 and 13 are cleared on every call, whatever the mode.
        chkPlaneta12.Checked = False
        chkPlaneta13.Checked = False
        optPlaneta12.Checked = False
        optPlaneta13.Checked = False
        txtStopien.Text = "0"
        txtMinuta.Text = "0"
        txtZnak.Text = "6"
        ' These are defaults by grafik: the cycle frame for graphics, the period frames for
        ' tables. The branches below may override them.
        fraCykl.Enabled = grafik
        fraCyklOkres.Enabled = Not grafik
        fraOkresCzasu.Enabled = Not grafik

        ' When lw = "j" and horoskop is "tranzOkresDyr", the test falls through to the final Else
        ' caption, the same as any lw not listed here, such as "m" or "q".
        If lw = "f" Then
            fraPlanetyWybrane.Text = "Wybór planet efemerydalnych"
        ElseIf lw = "o" Then
            fraPlanetyWybrane.Text = "Wybór planet progresywnych"
        ElseIf lw = "j" And horoskop <> "tranzOkresDyr" Then
            fraPlanetyWybrane.Text = "Wybór planet dyrekcyjnych"
        ElseIf lw = "t" Then
            fraPlanetyWybrane.Text = "Wybór planet tranzytowych"
        Else
            fraPlanetyWybrane.Text = "Wybór planet tranzytujących"
        End If


        ' The vector frame is live only for lw = "j" with these two horoskop values, and wektorek
        ' runs before it is styled. All three options are reset to the default colour, then the
        ' checked one turns Gold. If none is checked, the Else still colours optInny.
        If lw = "j" And (horoskop = "dyrekOkresPry" Or horoskop = "tranzOkresDyr") Then
            wektorek()
            fraWektor.ForeColor = Color.Gold
            fraWektor.Enabled = True
            optJednostkowy.ForeColor = wybraneTlo_tekst
            optIndywidualny.ForeColor = wybraneTlo_tekst
            optInny.ForeColor = wybraneTlo_tekst
            If optJednostkowy.Checked Then
                optJednostkowy.ForeColor = Color.Gold
            ElseIf optIndywidualny.Checked Then
                optIndywidualny.ForeColor = Color.Gold
            Else
                optInny.ForeColor = Color.Gold
            End If
        Else
            fraWektor.ForeColor = wybraneTlo_tekst
            fraWektor.Enabled = False
        End If

        ' These three branches are exclusive. lw = "f" takes priority over the presentation
        ' radios. If lw is not "f" and neither presentation radio is checked, no branch runs and
        ' only the defaults above apply.
        If lw = "f" Then
            fraZakresCzasu.Enabled = False
            fraPlanetaRadix.Enabled = False
            fraDom.Enabled = False
            fraZodiak.Enabled = False
            fraElementRadix.Enabled = False
            fraPunktEkliptyki.Enabled = False
            ' This works out to: disabled only when grafik is True and aspefem is False.
            fraAspektyGraficzne.Enabled = (grafik = False) Or
            (grafik = True And aspefem = True)


            fraAspektyTabelaryczne.Enabled =
                grafik = False
            ' fraPozycje may be overwritten in the sub-branches below: the grafik branch adds
            ' horoskop <> "cykle", and the non-grafik branch forces it off.
            fraPozycje.Enabled = (grafik = True And aspefem = False)

            If grafik = True Then
                fraPrezentacjaGraficzna.Enabled = False
                fraPrezentacjaTabelaryczna.Enabled = False
                fraOkresCzasu.Enabled = False
                fraPlanetyWybrane.Enabled = (aspefem = False)
                fraPozycje.Enabled = (aspefem = False) And (horoskop <> "cykle")
                fraPlanetaWybrana.Enabled = aspefem

                ' With aspefem set, geocentric mode is forced and the single-planet frame is shown
                ' in place of the radix-planet frame.
                If aspefem = True Then
                    optGeocentryczne.Checked = True
                    fraPlanetaWybrana.Visible = True
                    fraPlanetaRadix.Visible = False
                End If

                ' SprawdzCykl is called only after the frames for this mode have been set.
                SprawdzCykl()
            ElseIf grafik = False Then
                fraPrezentacjaGraficzna.Enabled = False
                fraPrezentacjaTabelaryczna.Enabled = True
                fraPlanetyWybrane.Enabled = True
                fraOkresCzasu.Enabled = True
                fraPlanetaWybrana.Enabled = False
                fraPozycje.Enabled = False
                optGeocentryczne.Checked = True
                ' Column layout is unavailable here, so a checked optKolumnowa is moved to row
                ' layout, so the layout group never rests on a disabled option.
                optKolumnowa.Enabled = False
                optMinutowa.Enabled = True


                If optKolumnowa.Checked Then
                    optKolumnowa.Checked = False
                    optWierszowa.Checked = True
                End If
                chkAspektDomy.Enabled = False
                chkOrb.Enabled = False
                chkOpisy.Enabled = False

                ' Minute layout selects a monthly period. Any other case forces row layout and a
                ' yearly period.
                If optMinutowa.Checked Then
                    optMiesiąc.Checked = True
                Else
                    optWierszowa.Checked = True
                    optRok.Checked = True
                End If


                ' SprawdzOkres runs once the period options above are final.
                SprawdzOkres()
            End If

        ElseIf optPrezentacjaGraficzna.Checked Then

            ' Graphical branch: the graphical presentation frame is live only for lw = "t", while
            ' all table and period frames are turned off.
            fraPrezentacjaGraficzna.Enabled = (lw = "t")
            fraPrezentacjaTabelaryczna.Enabled = False
            fraOkresCzasu.Enabled = False
            fraCyklOkres.Enabled = False
            fraZakresCzasu.Enabled = False
            fraAspektyTabelaryczne.Enabled = False
            ' The radix sub-options follow optPlanetyWybranedoRadix. Aspect lines additionally
            ' need pw = 1.
            chkPlanetyRadix.Enabled = optPlanetyWybranedoRadix.Checked
            chkDomyRadix.Enabled = optPlanetyWybranedoRadix.Checked
            chkLinieAspektów.Enabled = optPlanetyWybranedoRadix.Checked And (pw = 1)
            fraCykl.Enabled = True
            fraElementRadix.Enabled = optPlanetydoElementRadix.Checked

            fraZodiak.Enabled = (fraElementRadix.Enabled = True _
            And optWierzcholekDomu.Checked = True)

            fraPunktEkliptyki.Enabled = (fraElementRadix.Enabled = True _
            And optPunktEkliptyki.Checked = True)

            ' Focus moves to the degree box when the ecliptic-point frame is active. Its text was
            ' just reset to "0".
            If fraPunktEkliptyki.Enabled = True Then txtStopien.Focus()

            fraPozycje.Enabled = (lw = "t")
            ' The planet list is available only for lw values other than "j" and "o", and only
            ' when one of the two planets-to-radix options is chosen.
            fraPlanetyWybrane.Enabled = (lw <> "j" And lw <> "o") And
 (optPlanetydoElementRadix.Checked Or optPlanetyWybranedoRadix.Checked)
            ' Aspects are switched off when Asc, MC or planets-to-radix-element is chosen.
            fraAspektyGraficzne.Enabled = optAsc.Checked = False And optMC.Checked = False And optPlanetydoElementRadix.Checked = False
            ' The radix-planet frame needs the element frame enabled, optPlanetaRadix checked, and
            ' lw not "j" or "o".
            fraPlanetaRadix.Enabled = optPlanetydoElementRadix.Checked And fraElementRadix.Enabled = True And
        optPlanetaRadix.Checked = True And lw <> "j" And lw <> "o"


            ' Each frame's visibility comes from the other's Enabled state. If fraPlanetaRadix is
            ' enabled, fraPlanetaWybrana is hidden. If both are disabled, both stay visible.
            fraPlanetaWybrana.Enabled = (optPlanetaWybranadoRadix.Checked Or lw = "j" Or lw = "o")
            fraPlanetaWybrana.Visible = Not (fraPlanetaRadix.Enabled)
            fraPlanetaRadix.Visible = Not (fraPlanetaWybrana.Enabled)




            ' This assignment replaces the one above, so fraZodiak ends up following
            ' optPunktEkliptyki rather than optWierzcholekDomu.
            fraZodiak.Enabled = (fraElementRadix.Enabled = True _
            And optPunktEkliptyki.Checked = True)

            ' The house frame also requires bezdom1 <> "t".
            fraDom.Enabled = (fraElementRadix.Enabled = True _
            And optWierzcholekDomu.Checked = True And bezdom1 <> "t")

            ' SprawdzCykl runs after the graphical-mode frames are set.
            SprawdzCykl()
        ElseIf optPrezentacjaTabelaryczna.Checked Then


            ' Tabular branch: the graphical frames and all radix-related frames are turned off.
            fraPrezentacjaTabelaryczna.Enabled = True
            fraPrezentacjaGraficzna.Enabled = False
            fraPlanetyWybrane.Enabled = True
            ' "progrOkresPry" is 13 characters long, so any horoskop starting with that prefix
            ' disables the square option and the table-aspect frame. A shorter horoskop is
            ' returned whole by Strings.Left and so compares unequal.
            chkKwadrat.Enabled = (Strings.Left(horoskop, 13) <> "progrOkresPry")
            ' The time-range frame is used for lw = "o" and for lw = "j" except "tranzOkresDyr".
            ' Otherwise the period frame takes over. The period frame is also enabled when
            ' optOkresCzasu is chosen.
            fraZakresCzasu.Enabled = ((lw = "o") Or (lw = "j" And horoskop <> "tranzOkresDyr"))
            fraOkresCzasu.Enabled = ((fraZakresCzasu.Enabled = False) Or (optOkresCzasu.Checked = True))
            fraCyklOkres.Enabled = True
            fraAspektyTabelaryczne.Enabled = Strings.Left(horoskop, 13) <> "progrOkresPry"

            ' If the chosen layout is unavailable, row layout is forced. For example, lw = "j"
            ' with horoskop "dyrekOkresPry" disables both column and minute layout, so
            ' optWierszowa is checked.
            optKolumnowa.Enabled = (lw = "t" Or horoskop = "tranzOkresDyr" Or (lw = "o" And aw = "2"))

            optMinutowa.Enabled = (lw = "t" Or horoskop = "tranzOkresDyr" Or lw = "q" Or lw = "m" Or horoskop = "planetoidyOkres")
            If optKolumnowa.Enabled = False And optMinutowa.Enabled = False Then
                optWierszowa.Checked = True
            ElseIf optKolumnowa.Enabled = False And optKolumnowa.Checked Then
                optWierszowa.Checked = True
            ElseIf optMinutowa.Enabled = False And optMinutowa.Checked Then
                optWierszowa.Checked = True
            End If

            ' Orb, descriptions and house aspects need column layout and either lw = "t" or the
            ' o/2 combination. Descriptions also need the orb option on, and are off while the
            ' period frame is enabled with optDowolny checked.
            chkOrb.Enabled = (lw = "t" Or (lw = "o" And aw = "2")) And optKolumnowa.Checked
            chkOpisy.Enabled = (lw = "t" Or (lw = "o" And aw = "2")) And chkOrb.Checked And chkOrb.Enabled And (Not (fraOkresCzasu.Enabled And optDowolny.Checked))
            ' The caption of the descriptions checkbox depends on lw.
            If lw = "o" Then
                chkOpisy.Text = "Progresywne opisy interptretacyjne"
            Else
                chkOpisy.Text = "Tranzytowe opisy interptretacyjne"
            End If
            chkAspektDomy.Enabled = (lw = "t" Or (lw = "o" And aw = "2")) And optKolumnowa.Checked
            fraPlanetaWybrana.Enabled = False
            fraPlanetaRadix.Enabled = False
            fraCykl.Enabled = False
            fraDom.Enabled = False
            fraZodiak.Enabled = False

            fraElementRadix.Enabled = False
            fraPunktEkliptyki.Enabled = False
            fraPozycje.Enabled = False
            optGeocentryczne.Checked = True
            fraAspektyGraficzne.Enabled = True
            ' optDowolny is always disabled in table mode. If optKalendarzowy is also disabled,
            ' optOkreslony is checked so the period group still has a selection.
            optDowolny.Enabled = False
            If optKalendarzowy.Enabled = False And optDowolny.Enabled = False Then optOkreslony.Checked = True

            ' SprawdzOkres runs after the period options for table mode are set.
            SprawdzOkres()
        End If


        ' The period frame applies only to graphical presentation with a monthly or yearly cycle.
        fraOkres.Enabled = optPrezentacjaGraficzna.Checked And (optMiesięczny.Checked Or optRoczny.Checked)

        If fraPlanetyWybrane.Enabled = True Then

            ' In heliocentric mode, planets 0, 1, 5, 10, 11, 14, 15 and 16 are disabled here but
            ' not unchecked.
            If optHeliocentryczne.Checked = True Then
                chkPlaneta0.Enabled = False
                chkPlaneta1.Enabled = False
                chkPlaneta5.Enabled = False
                chkPlaneta10.Enabled = False
                chkPlaneta11.Enabled = False
                chkPlaneta14.Enabled = False
                chkPlaneta15.Enabled = False
                chkPlaneta16.Enabled = False
            Else
                chkPlaneta0.Enabled = True
                ' Planet 1 here depends on bezdom1, while the earlier rule uses bezdomA. horoskop
                ' "cykle" additionally removes planets 11, 14 and 15.
                chkPlaneta1.Enabled = Not (bezdom1 = "t" And lw = "o" And aw = "2")
                chkPlaneta5.Enabled = wysCer
                chkPlaneta10.Enabled = Not (lw = "o" And aw = "2")
                chkPlaneta11.Enabled = wysEri And Not (lw = "o" And aw = "2" Or horoskop = "cykle")
                chkPlaneta14.Enabled = Not (lw = "o" And aw = "2" Or horoskop = "cykle")
                chkPlaneta15.Enabled = wysCzK And Not (lw = "o" And aw = "2" Or horoskop = "cykle")
                chkPlaneta16.Enabled = wysChi And Not (lw = "o" And aw = "2")
            End If


            ' obliczPW runs only when the planet list is enabled, after planet availability is
            ' final.
            obliczPW()
        End If

        ' fraData is always shown. Its Enabled state is changed only in the block below or for lw
        ' = "t" with Asc or MC; otherwise it keeps its previous value.
        fraData.Visible = True

        If (fraOkresCzasu.Enabled And optKalendarzowy.Checked) Or
    (fraCykl.Enabled And (optDzienny.Checked Or optMiesięczny.Checked Or optRoczny.Checked)) Then
            fraData.Visible = True
            fraData.Enabled = True
            Data.Visible = True
            DzienTygodnia.Visible = True
            lblData.Visible = True
            lblDzieńTygodnia.Visible = True
            ' The first matching case sets the date format and label; if none matches, both keep
            ' their previous values. For example, with calendar mode, fraCyklOkres enabled and
            ' optMiesiąc checked, the format becomes "MMMM yyyy". The leading spaces in the format
            ' strings pad what the picker displays.
            If (fraCykl.Enabled And optDzienny.Checked) Then
                Data.CustomFormat = "    dd.MM.yyyy"
                lblData.Text = "wybrany dzień"
            ElseIf ((fraCykl.Enabled And optMiesięczny.Checked) Or (fraCyklOkres.Enabled And optMiesiąc.Checked)) Then
                Data.CustomFormat = "MMMM yyyy"
                lblData.Text = "wybrany miesiąc"
            ElseIf ((fraCykl.Enabled And optRoczny.Checked) Or (fraCyklOkres.Enabled And optRok.Checked)) Then
                Data.CustomFormat = "        yyyy"
                lblData.Text = "wybrany rok"
            End If
            fraData.Visible = True
            fraData.Enabled = True
        End If

        ' For lw = "t", UstawLinie runs for planets-to-radix, and Asc or MC locks the date frame
        ' even if it was enabled just above.
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then
            UstawLinie()

        ElseIf lw = "t" And (optAsc.Checked Or optMC.Checked) Then
            fraData.Enabled = False
        End If


        ' The checked layout option is painted Gold and the other two are painted
        ' wybraneTlo_tekst.
        If optPrezentacjaTabelaryczna.Checked Then
            optPrezentacjaTabelaryczna.ForeColor = Color.Gold
            fraPrezentacjaTabelaryczna.ForeColor = Color.Gold
            If optWierszowa.Checked Then
                optWierszowa.ForeColor = Color.Gold
                optMinutowa.ForeColor = wybraneTlo_tekst
                optKolumnowa.ForeColor = wybraneTlo_tekst
            ElseIf optMinutowa.Checked Then
                optMinutowa.ForeColor = Color.Gold
                optWierszowa.ForeColor = wybraneTlo_tekst
                optKolumnowa.ForeColor = wybraneTlo_tekst
            ElseIf optKolumnowa.Checked Then
                optKolumnowa.ForeColor = Color.Gold
                optMinutowa.ForeColor = wybraneTlo_tekst
                optWierszowa.ForeColor = wybraneTlo_tekst
            End If

        Else
            ' Any state without table presentation is painted as graphical presentation.
            optPrezentacjaTabelaryczna.ForeColor =
            wybraneTlo_tekst
            fraPrezentacjaTabelaryczna.ForeColor =
            wybraneTlo_tekst


            optPrezentacjaGraficzna.ForeColor = Color.Gold
            fraPrezentacjaGraficzna.ForeColor = Color.Gold
            optAsc.ForeColor = wybraneTlo_tekst
            optMC.ForeColor = wybraneTlo_tekst
            optPlanetyWybranedoRadix.ForeColor = wybraneTlo_tekst
            optPlanetaWybranadoRadix.ForeColor = wybraneTlo_tekst
            optPlanetydoElementRadix.ForeColor = wybraneTlo_tekst
            chkPlanetyRadix.ForeColor = wybraneTlo_tekst
            chkDomyRadix.ForeColor = wybraneTlo_tekst
            chkLinieAspektów.ForeColor = wybraneTlo_tekst
            ' Only the first checked option is highlighted. The three radix checkboxes are
            ' highlighted only under planets-to-radix.
            If optAsc.Checked Then
                optAsc.ForeColor = Color.Gold
            ElseIf optMC.Checked Then
                optMC.ForeColor = Color.Gold
            ElseIf optPlanetyWybranedoRadix.Checked Then
                optPlanetyWybranedoRadix.ForeColor = Color.Gold
                If chkPlanetyRadix.Checked Then
                    chkPlanetyRadix.ForeColor = Color.Gold
                End If
                If chkDomyRadix.Checked Then
                    chkDomyRadix.ForeColor = Color.Gold
                End If

                If chkLinieAspektów.Checked Then
                    chkLinieAspektów.ForeColor = Color.Gold
                End If

            ElseIf optPlanetyWybranedoRadix.Checked Then
                optPlanetyWybranedoRadix.ForeColor = Color.Gold

            ElseIf optPlanetaWybranadoRadix.Checked Then
                optPlanetaWybranadoRadix.ForeColor = Color.Gold

            ElseIf optPlanetydoElementRadix.Checked Then
                optPlanetydoElementRadix.ForeColor = Color.Gold

            End If

        End If

        ' From here on, colours read the final Enabled values, so any new enabling rule must be
        ' placed before this point to show correctly.
        If fraAspektyTabelaryczne.Enabled Then
            fraAspektyTabelaryczne.ForeColor = Color.Gold
            If chkKwadrat.Checked Then
                chkKwadrat.ForeColor = Color.Gold
            Else
                chkKwadrat.ForeColor = wybraneTlo_tekst
            End If
        Else
            fraAspektyTabelaryczne.ForeColor = wybraneTlo_tekst
            chkKwadrat.ForeColor = wybraneTlo_tekst
        End If

        If fraAspektyGraficzne.Enabled Then
            fraAspektyGraficzne.ForeColor = Color.Gold
        Else
            fraAspektyGraficzne.ForeColor = wybraneTlo_tekst
        End If

        If fraCykl.Enabled Then
            fraCykl.ForeColor = Color.Gold
        Else
            fraCykl.ForeColor = wybraneTlo_tekst
        End If

        If fraCyklOkres.Enabled Then
            fraCyklOkres.ForeColor = Color.Gold
        Else
            fraCyklOkres.ForeColor = wybraneTlo_tekst
        End If

        If fraData.Enabled Then
            fraData.ForeColor = Color.Gold
        Else
            fraData.ForeColor = wybraneTlo_tekst
        End If

        If fraDom.Enabled Then
            fraDom.ForeColor = Color.Gold
        Else
            fraDom.ForeColor = wybraneTlo_tekst
        End If

        If fraElementRadix.Enabled Then
            fraElementRadix.ForeColor = Color.Gold
        Else
            fraElementRadix.ForeColor = wybraneTlo_tekst
        End If

        If fraOkres.Enabled Then
            fraOkres.ForeColor = Color.Gold
        Else
            fraOkres.ForeColor = wybraneTlo_tekst
        End If

        If fraOkresCzasu.Enabled Then
            fraOkresCzasu.ForeColor = Color.Gold
        Else
            fraOkresCzasu.ForeColor = wybraneTlo_tekst
        End If

        If fraPlanetaRadix.Enabled Then
            fraPlanetaRadix.ForeColor = Color.Gold
        Else
            fraPlanetaRadix.ForeColor = wybraneTlo_tekst
        End If

        If fraPlanetaWybrana.Enabled Then
            fraPlanetaWybrana.ForeColor = Color.Gold
        Else
            fraPlanetaWybrana.ForeColor = wybraneTlo_tekst
        End If

        ' Planet checkbox colours are updated only while the list is enabled. Otherwise each box
        ' keeps its last colour.
        If fraPlanetyWybrane.Enabled Then
            fraPlanetyWybrane.ForeColor = Color.Gold
            If chkPlaneta0.Checked Then
                chkPlaneta0.ForeColor = Color.Gold
            Else
                chkPlaneta0.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta1.Checked Then
                chkPlaneta1.ForeColor = Color.Gold
            Else
                chkPlaneta1.ForeColor = wybraneTlo_tekst
            End If
            If chkPlaneta2.Checked Then
                chkPlaneta2.ForeColor = Color.Gold
            Else
                chkPlaneta2.ForeColor = wybraneTlo_tekst
            End If
            If chkPlaneta3.Checked Then
                chkPlaneta3.ForeColor = Color.Gold
            Else
                chkPlaneta3.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta4.Checked Then
                chkPlaneta4.ForeColor = Color.Gold
            Else
                chkPlaneta4.ForeColor = wybraneTlo_tekst
            End If
            If chkPlaneta5.Checked Then
                chkPlaneta5.ForeColor = Color.Gold
            Else
                chkPlaneta5.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta6.Checked Then
                chkPlaneta6.ForeColor = Color.Gold
            Else
                chkPlaneta6.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta7.Checked Then
                chkPlaneta7.ForeColor = Color.Gold
            Else
                chkPlaneta7.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta8.Checked Then
                chkPlaneta8.ForeColor = Color.Gold
            Else
                chkPlaneta8.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta9.Checked Then
                chkPlaneta9.ForeColor = Color.Gold
            Else
                chkPlaneta9.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta10.Checked Then
                chkPlaneta10.ForeColor = Color.Gold
            Else
                chkPlaneta10.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta11.Checked Then
                chkPlaneta11.ForeColor = Color.Gold
            Else
                chkPlaneta11.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta12.Checked Then
                chkPlaneta12.ForeColor = Color.Gold
            Else
                chkPlaneta12.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta13.Checked Then
                chkPlaneta13.ForeColor = Color.Gold
            Else
                chkPlaneta13.ForeColor = wybraneTlo_tekst
            End If
            If chkPlaneta14.Checked Then
                chkPlaneta14.ForeColor = Color.Gold
            Else
                chkPlaneta14.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta15.Checked Then
                chkPlaneta15.ForeColor = Color.Gold
            Else
                chkPlaneta15.ForeColor = wybraneTlo_tekst
            End If

            If chkPlaneta16.Checked Then
                chkPlaneta16.ForeColor = Color.Gold
            Else
                chkPlaneta16.ForeColor = wybraneTlo_tekst
            End If

        Else
            fraPlanetyWybrane.ForeColor = wybraneTlo_tekst
        End If

        If fraPozycje.Enabled Then
            fraPozycje.ForeColor = Color.Gold
        Else
            fraPozycje.ForeColor = wybraneTlo_tekst
        End If

        If fraPrezentacjaPlanet.Enabled Then
            fraPrezentacjaPlanet.ForeColor = Color.Gold
        Else
            fraPrezentacjaPlanet.ForeColor = wybraneTlo_tekst
        End If

        If fraPunktEkliptyki.Enabled Then
            fraPunktEkliptyki.ForeColor = Color.Gold
        Else
            fraPunktEkliptyki.ForeColor = wybraneTlo_tekst
        End If

        If fraZodiak.Enabled Then
            fraZodiak.ForeColor = Color.Gold
        Else
            fraZodiak.ForeColor = wybraneTlo_tekst
        End If

        ' The base title comes from the first matching lw, aw and horoskop case. For example, lw =
        ' "o" with aw = "2" gives the secondary-progression title.
        If lw = "f" And aw = "1" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      E F E M E R Y D Y"
        ElseIf lw = "f" And aw = "2" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      A S P E K T Y    E F E M E R Y D A L N E"
        ElseIf lw = "f" And aw = "14" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      C Y K L E   D E K L I N A C Y J N E"
        ElseIf lw = "f" And aw = "18" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      C Y K L E   S Z E R O K O Ś C I   E K L I P T Y C Z N Y C H"
        ElseIf lw = "t" Or lw = "m" Or lw = "q" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      T R A N Z Y T Y"
        ElseIf lw = "j" And horoskop = "tranzOkresDyr" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      T R A N Z Y T Y    D O    D Y R E K C J I"
        ElseIf lw = "j" And horoskop = "dyrekOkresSol" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      D Y R E K C J E   Ł U K U   S O L A R N E G O"
        ElseIf lw = "j" And horoskop = "dyrekOkresPry" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      D Y R E K C J E    P R Y M A R N E"
        ElseIf lw = "o" And aw = "1" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      P R O G R E S J E    P R Y M A R N E"
        ElseIf lw = "o" And aw = "2" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      P R O G R E S J E    S E K U N D A R N E"
        ElseIf lw = "o" And aw = "3" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      P R O G R E S J E    T E R C J A R N E"
        End If

        ' The mode suffix is appended. For lw = "f" with aw = "2", horoskop is rewritten here, so
        ' checks earlier in this method saw the previous value until the next call.
        If grafik Then
            frmAstrolog.Text = frmAstrolog.Text & "    G R A F I C Z N E"
            If lw = "f" And aw = "2" Then
                horoskop = "aspektyEfemGraf"
            End If
        Else
            frmAstrolog.Text = frmAstrolog.Text & "    T A B E L A R Y C Z N E"
            If lw = "m" Then
                frmAstrolog.Text = frmAstrolog.Text & "   D O    M I D P U N K T Ó W"
            ElseIf lw = "q" Then
                frmAstrolog.Text = frmAstrolog.Text & "    D O    P K T.  A R A B S K I C H"

            End If
            If lw = "f" And aw = "2" Then
                horoskop = "aspektyEfemTab"
            End If
        End If


    End Sub

End Class
