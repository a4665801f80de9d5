' Handles the main window's commands for starting a new chart and for opening the comparison, node
' and derivation charts. mnuNowy_Click reads the shared state left by the previous chart
' (horoskop, okresowe, odkryj, lw, aw, bw and others), closes the result form that chart used and
' reopens the matching input form: frmDane, one of the city/date forms, or a search form. Most of
' its branches then fall through to a common tail that clears odkryj, rewrites the subtitle and
' shows the main form again. The comparison handlers each set horoskop, ctr and blokspis before
' frmDane opens. mnuDerywacja_Click copies xx1 into vader once and sets derel, which one branch of
' mnuNowy_Click resets.
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides frm1 and this form first, then closes the result form that belongs to the current
    ''' chart. The tests run in a fixed order and the first match wins. Branches that end in Exit
    ''' Sub skip the shared tail on purpose, so the state they set (odkryj, or a horoskop that
    ''' horoskopbiezacy would blank) survives.
    ''' </summary>
    Private Sub mnuNowy_Click(sender As Object, e As EventArgs) Handles mnuNowy.Click
        Dim a, b As Integer
        frm1.Hide()
        Me.Hide()
        If frmEdytor.Visible Then frmEdytor.Close()
        ' Periodic charts go here, except those whose horoskop starts with the 11 characters
        ' "okresharmon"; those reach the frmHarmontra branch further down. Both sides of And are
        ' always evaluated.
        If okresowe = "t" And Mid(horoskop, 1, 11) <> "okresharmon" Then
            If grafik Then
                ' Zeroes gf rows 0–3, columns 0–153, so the next graphic run starts from an empty
                ' table.
                For a = 0 To 3
                    For b = 0 To 153
                        gf(a, b) = 0
                    Next
                Next
            Else
                ' FileNum is set back to 0 after closing, so a later pass cannot close the same
                ' file number twice.
                If opistran And ezak And FileNum > 0 Then
                    FileClose(FileNum)
                    FileNum = 0
                End If
            End If
            partra = ""
            If horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Then
                frmAspektyG.Close()
                frmDane.Show()
            Else
                ' kw equal to "2" closes frmAspektyK, and any other value closes frmAspektyW. Both
                ' paths reopen frmPlanety.
                If kw <> "2" Then
                    frmAspektyW.Close()
                    frmPlanety.Show()
                ElseIf kw = 2 Then
                    frmAspektyK.Close()
                    frmPlanety.Show()
                End If
            End If
            menuHide()
        ElseIf odkryj = "DKW" Then
            If horoskop = "biorytmy" Then
                Me.Hide()
                frm1.Hide()
                frmBiorytmy.Show()
                wpiszPodtytuł()
                Me.Show()
            ElseIf horoskop = "pusty" Then
                aw = "8"
                np = 0
                nr = 0
                frmLeonowe.Close()
                frmMiastaMR.Show()
            ElseIf bw = "Leonowe" Then
                aw = "13"
                frmLeonowe.Close()
                frmMiastaMR.Show()
            End If
        Else
            ' Specific horoskop values are tested above the broader lw/aw test further down, so
            ' moving that test up would take over charts like "sfera" or "syzygia" when lw is "f"
            ' and aw is "4" or "5".
            If horoskop = "biorezonans" Then
                frmBiorezonans.Close()
                frmDane.Show()
            ElseIf odkryjold = "persona" Then
                ' Sets up a fresh persona chart. Exit Sub skips the tail, so horoskop stays
                ' "persona" even when horoskopbiezacy is set.
                lw = "f"
                aw = "4"
                odkryj = ""
                ' Cleared as Horoskop clears it: the persona drawn next is no Do radixu.
                odkryjold = ""
                typ = 1
                horoskop = "persona"
                nieradix = "Persona"
                wpiszPodtytuł()
                frm1.Hide()
                menuForm.Hide()
                Me.Hide()
                frmDane.Show()
                Me.Show()
                Exit Sub
            ElseIf horoskop = "fazy" Or horoskop = "zacma" Then
                ' odkryj is set to "fazy" or "zacma" for the city form, and Exit Sub keeps the
                ' tail from clearing it.
                zacmik = False
                If horoskop = "fazy" Then
                    frmFazy.Close()
                ElseIf horoskop = "zacma" Then
                    frmZacmienia.Close()
                End If
                odkryj = horoskop
                frmMiastaMR.Show()
                wpiszPodtytuł()
                Me.Show()
                Exit Sub
            ElseIf horoskop = "nakshatry" Then
                frmLeonowe.Close()
                frmMiastaMR.Show()
            ElseIf horoskop = "wieleplanet" Then
                frmSzukacz.Close()
                wpiszPodtytuł()
                frmSzukanie1.Show()
            ElseIf horoskop = "kalendarz" Or horoskop = "kalendarzBio" Then
                frmKalendarz.Close()
                frmMiastaMR.Show()
            ElseIf horoskop = "kalendarzTranzyt" Then
                frmKalendarz.Close()
                frmDane.Show()
            ElseIf lw = "v" Then
                If Not orient Then
                    frmAstropas.Close()
                Else
                    frmAstropasH.Close()
                End If
                odkryj = ""
                odkryjold = ""
                bw = "astrokar"
                astrowyraz = ""
                frmDane.Show()
            ElseIf Mid(horoskop, 1, 6) = "harmon" Then
                menuHarmon.Visible = True
                mnuKontynuacja.Text = "Kontynuacja"
                grafik = False
                frmDane.Show()
            ElseIf Mid(horoskop, 1, 11) = "okresharmon" Then
                frmAspektyW.Close()
                frmHarmontra.Show()
            ElseIf horoskop = "projekt" Then
                frmProjekt.Show()
            ElseIf horoskop = "horarna" Then
                frmHorarna.Show()
            ElseIf horoskop = "horefemer" And bw = "wieleplanet" Then
                ' Turns the planetary ephemeris back into the multi-planet search. wpiszTytuł is
                ' used instead of the subtitle, and Exit Sub keeps "wieleplanet" from being
                ' blanked.
                lw = "f"
                aw = "4"
                horoskop = "wieleplanet"
                odkryj = ""
                menuHide()
                frmSzukacz.Show()
                przyciski()
                wpiszTytuł()
                Me.Show()
                Exit Sub
            ElseIf horoskop = "horefemer" And bw = "optimum" Then
                lw = "f"
                ' orbuj chooses the next chart: true gives "wieleplanet" with aw "4", false gives
                ' "figuryEfem".
                If orbuj Then
                    aw = "4"
                    horoskop = "wieleplanet"
                Else
                    horoskop = "figuryEfem"
                End If
                odkryj = ""
                ' Close followed by Show makes frmOptimum open as a new default instance instead
                ' of returning to the one already shown.
                frmOptimum.Close()
                frmOptimum.Show()
                wpiszTytuł()
                Me.Show()
                Exit Sub
            ElseIf horoskop = "horefemer" Or horoskop = "efemedyn" Or horoskop = "aspefedyn" Then
                frmMiastaDMR.Show()
            ElseIf horoskop = "agnihotra" Or horoskop = "horyzont" Or horoskop = "tattwy" Or horoskop = "biodynamika" Then
                frmMiastaMR.Show()
            ElseIf horoskop = "tattwydzienne" Then
                frmTattwy.Close()
                frmMiastaDMR.Show()
            ElseIf horoskop = "planetyTab" Then
                frmEfemerydy.Close()
                frmMR.Show()
            ElseIf horoskop = "figuryTranzyt" Then
                frmFigury.Close()
                frmDane.Show()
            ElseIf horoskop = "tranzyty" And bw = "optimum" Then
                ' horoskop is rewritten to "figuryTranzyt" before frmOptimum opens.
                horoskop = "figuryTranzyt"
                frmFigury.Close()
                frmOptimum.Close()
                frmOptimum.Show()
                odkryj = ""
                wpiszPodtytuł()
                Me.Show()
                ' Leaving here keeps horoskop as "figuryTranzyt" after frmOptimum opens.
                Exit Sub
            ElseIf horoskop = "figuryEfem" Then
                frmFigury.Close()
                frmFiguryTranzytowe.Show()
            ElseIf lw = "k" And Strings.Right(horoskop, 3) = "Tra" Then
                If odkryj = "figury" Or odkryj = "figtra" Then
                    lz = 0
                    Dim c, d As Short
                    For c = 1 To 20
                        sA(c) = skon(c)
                        For d = 1 To 20
                            avrad(c, d) = avkon(c, d)
                        Next
                    Next
                    Dim f As Short
                    For f = 1 To 12
                        xA(f) = xkon(f)
                    Next
                End If
                frmDane.Show()
            ElseIf horoskop = "krysztalyPla" Or horoskop = "krysztalyDom" Or horoskop = "krysztalyIng" Then
                frmLeonowe.Close()
                frmSzukanie.Show()
            ElseIf horoskop = "krysztaly" Then
                frmSzukanie.Show()
            ElseIf horoskop = "sfera" Then
                frmSferyczne.Close()
                frmMiastaDMR.Show()
            ElseIf horoskop = "syzygia" Then
                Me.Hide()
                frm1.Hide()
                frmDane.Show()
            ElseIf lw = "f" And (aw = "4" Or aw = "5") And horoskop <> "persona" Then
                frmMiastaDMR.Show()
            ElseIf horoskop = "gwiazdySfer" Then
                frmGwiazdy.Close()
                partra = ""
                frmDMR.Show()
            ElseIf horoskop = "gwiazdy133" Then
                frmGwiazdy133.Close()
                frmDane.Show()
            ElseIf horoskop = "gwiazdyPrecesja" Then
                frmAspektyW.Close()
                frmDane.Show()
            ElseIf horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Then
                frmAspektyG.Close()
                frmDane.Show()
            ElseIf horoskop = "retroPlanet" Then
                frmAspektyG.Close()
                frmMR.Show()
            ElseIf horoskop = "progrPryZod" Or horoskop = "progrPryRze" Or horoskop = "progrPryFie" Then
                ' frmProgresje is only hidden, not closed, so its grid keeps its rows. Clearing
                ' dgvTabela here lets the next progression table start empty.
                frmProgresje.Hide()
                frmProgresje.dgvTabela.Rows.Clear()
                frmDane.Show()
            ElseIf horoskop = "arabskieTab" Then
                frmArabskie.Hide()
                frmDane.Show()
            ElseIf horoskop = "firdaria" Then
                frmFirdaria.Close()
                frmDane.Show()
            ElseIf horoskop = "profekcja" Then
                ' The exact name "profekcja" is tested before the "profek" prefix below, so it
                ' goes to frmDane. Other profection variants hide both profection menus and open
                ' the city list.
                Me.Hide()
                frm1.Hide()
                frmDane.Show()
            ElseIf Strings.Left(horoskop, 6) = "profek" Then
                Me.Hide()
                frm1.Hide()
                mnuHorProfek.Visible = False
                mnuSolProfek.Visible = False
                frmMiastaMR.Show()
            ElseIf horoskop = "godzinaplanetarna" Then
                frmGodzPlanet.Close()
                frmMiastaMR.Show()
            ElseIf okresowe = "n" Then
                If horoskop = "astrokar" And astrowyraz = "X" Then
                    astrowyraz = ""
                ElseIf lw = "#" Then
                    horoskop = "poczęcie"
                ElseIf horoskop = "mundoskop" Then
                    typ = 1
                    ctr = 1
                    blokspis = True
                    aw = ""
                End If
                ' The gwiazda(0) and arab(0) flags are checked after those adjustments and
                ' override them. For example, a horoskop just set to "poczęcie" becomes
                ' "gwiazdy133" when gwiazda(0) is true.
                If gwiazda(0) Then
                    horoskop = "gwiazdy133"
                    ctr = 1
                    lw = "g"
                    aw = "2"
                    menuHide()
                    mnuHoroskop.Visible = True
                    menuShow()
                    frmGwiazdy133.Show()
                ElseIf arab(0) Then
                    horoskop = "arabskieTab"
                    ctr = 1
                    lw = "q"
                    aw = "3"
                    menuHide()
                    mnuHoroskop.Visible = True
                    menuShow()
                    frmArabskie.Show()
                ElseIf horoskop = "dyrekMid" Or horoskop = "progrMid" Or horoskop = "tranzMid" Then
                    frmMidpunkty.Close()
                    frmDane.Show()
                Else
                    ' Clears the derivation state that mnuDerywacja_Click sets. With derel back at
                    ' 0, the next derivation copies xx1 into vader again.
                    If aw = "l" And derel = 1 Then
                        aw = ""
                        derel = 0
                    End If
                    frmDane.Show()
                End If
            End If
        End If
        ' Shared tail. odkryj is cleared for every branch that did not exit early, and horoskop is
        ' blanked only after the subtitle has been written.
        odkryj = ""
        wpiszPodtytuł()
        If horoskopbiezacy Then horoskop = Nothing
        Me.Show()
    End Sub

    ''' <summary>
    ''' Hover highlight: each menu item in the pairs below turns black while the mouse moves over it
    ''' and gold again when the mouse leaves.
    ''' </summary>
    Private Sub mnuPlanetariusze_MouseLeave(sender As Object, e As EventArgs) Handles mnuPlanetariusze.MouseLeave
        mnuPlanetariusze.ForeColor = Color.Gold
    End Sub
    Private Sub Planetariusze_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuPlanetariusze.MouseMove
        mnuPlanetariusze.ForeColor = Color.Black
    End Sub

    Private Sub mnuMidpunkty_MouseLeave(sender As Object, e As EventArgs) Handles mnuMidpunkty.MouseLeave
        mnuMidpunkty.ForeColor = Color.Gold
    End Sub
    Private Sub mnuMidpunkty_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuMidpunkty.MouseMove
        mnuMidpunkty.ForeColor = Color.Black
    End Sub

    Private Sub mnuPlanetoidy_MouseLeave(sender As Object, e As EventArgs) Handles mnuPlanetoidy.MouseLeave
        mnuPlanetoidy.ForeColor = Color.Gold
    End Sub
    Private Sub mnuPlanetoidy_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuPlanetoidy.MouseMove
        mnuPlanetoidy.ForeColor = Color.Black
    End Sub

    Private Sub mnuHarmon_MouseLeave(sender As Object, e As EventArgs) Handles mnuHarmon.MouseLeave
        mnuHarmon.ForeColor = Color.Gold
    End Sub
    Private Sub mnuHarmon_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuHarmon.MouseMove
        mnuHarmon.ForeColor = Color.Black
    End Sub

    Private Sub mnuElekcja_MouseLeave(sender As Object, e As EventArgs) Handles mnuElekcja.MouseLeave
        mnuElekcja.ForeColor = Color.Gold
    End Sub
    Private Sub mnuElekcja_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuElekcja.MouseMove
        mnuElekcja.ForeColor = Color.Black
    End Sub

    Private Sub mnuBiocykle_MouseLeave(sender As Object, e As EventArgs) Handles mnuBiocykle.MouseLeave
        mnuBiocykle.ForeColor = Color.Gold
    End Sub
    Private Sub mnuBiocykle_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuBiocykle.MouseMove
        mnuBiocykle.ForeColor = Color.Black
    End Sub

    Private Sub mnuBiodynam_MouseLeave(sender As Object, e As EventArgs) Handles mnuBiodynam.MouseLeave
        mnuBiodynam.ForeColor = Color.Gold
    End Sub
    Private Sub mnuBiodynam_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuBiodynam.MouseMove
        mnuBiodynam.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Shows the wait cursor while the main form is hidden and the Polish city list opens. ctr 0
    ''' and lw "y" are set before frmMiastapol is shown. The title combines the fixed program
    ''' caption with tytuł.
    ''' </summary>
    Private Sub mnuMiasta_Click(sender As Object, e As EventArgs) Handles mnuMiasta.Click
        ctr = 0
        Cursor = Cursors.WaitCursor
        Me.Hide()
        frmMenuHide()
        lw = "y"
        tytuł = "S P I S   M I E J S C O W O Ś C I   P O L S K I C H"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        frmMiastapol.Show()
        Me.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuEdytor_MouseLeave(sender As Object, e As EventArgs) Handles mnuEdytor.MouseLeave
        mnuEdytor.ForeColor = Color.Gold
    End Sub
    Private Sub mnuEdytor_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuEdytor.MouseMove
        mnuEdytor.ForeColor = Color.Black
    End Sub

    Private Sub mnuSpisy_MouseLeave(sender As Object, e As EventArgs) Handles mnuSpisy.MouseLeave
        mnuSpisy.ForeColor = Color.Gold
    End Sub
    Private Sub mnuSpisy_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuSpisy.MouseMove
        mnuSpisy.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The comparison entries share one pattern: set horoskop, ctr and blokspis, hide the menus,
    ''' open frmDane, then rewrite the subtitle. ctr is 6 for partner, 7 for triple, 5 for the
    ''' kontakt variants and the moment vector, and 4 for the relation chart.
    ''' </summary>
    Private Sub mnuPorównawczy_Click(sender As Object, e As EventArgs) Handles mnuPorównawczy.Click
        horoskop = "partner"
        ctr = 6
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuPotrójny_Click(sender As Object, e As EventArgs) Handles mnuPotrójny.Click
        horoskop = "potrojny"
        ctr = 7
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuPoKrotszymLuku_Click(sender As Object, e As EventArgs) Handles mnuPoKrotszymLuku.Click
        horoskop = "kontaktKrot"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuOdOsobyStarszej_Click(sender As Object, e As EventArgs) Handles mnuOdOsobyStarszej.Click
        horoskop = "kontaktStar"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuOdOsobyMłodszej_Click(sender As Object, e As EventArgs) Handles mnuOdOsobyMłodszej.Click
        horoskop = "kontaktMlod"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Moment vector: besides ctr 5, it sets lw "t" so the chart goes through the kontakt path.
    ''' </summary>
    Private Sub mnuWektorChwili_Click(sender As Object, e As EventArgs) Handles mnuWektorChwili.Click
        horoskop = "wektor"
        ctr = 5
        lw = "t"
        ' kontakt takes the means on the shorter arc for bw "1", "4" and "5".
        bw = "4"
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The clock contact differs from the other kontakt entries: it sets lw "k", bw "5" and
    ''' blokspis True.
    ''' </summary>
    Private Sub mnuKontZegar_Click(sender As Object, e As EventArgs) Handles mnuKontZegar.Click
        horoskop = "kontaktzegar"
        ctr = 5
        lw = "k"
        bw = "5"
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Relation chart: ctr 4 with blokspis False.
    ''' </summary>
    Private Sub mnuRelacyjny_Click(sender As Object, e As EventArgs) Handles mnuRelacyjny.Click
        horoskop = "relacja"
        ctr = 4
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuWęzłyKsiężycowe_Click(sender As Object, e As EventArgs) Handles mnuWęzłyKsiężycowe.Click
        horoskop = "węzły księżycowe"
        ' lw "w": the houses from the node (domy), counted backwards (Planet, kolko).
        lw = "w"
        ctr = 1
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Opens the derivation dialog over the current chart, first closing the star description form
    ''' and hiding frmHorPlan. wloz records that frmHorPlan was hidden, and frm1 is redrawn without
    ''' it.
    ''' </summary>
    Private Sub mnuDerywacja_Click(sender As Object, e As EventArgs) Handles mnuDerywacja.Click
        If foremka = "GwiazdOpis" Then frmGwiazdOpis.Close()
        If frmHorPlan.Visible Then
            frmHorPlan.Visible = False
            wloz = True
            frm1.Refresh()
        End If
        ' The first derivation saves house cusps xx1(1..12) into vader and sets derel to 1. Later
        ' calls keep that saved copy until mnuNowy_Click resets derel to 0.
        If derel = 0 Then
            derel = 1
            For a As Byte = 1 To 12
                vader(a) = xx1(a)
            Next
        End If
        odkryj = ""
        wyraz = "powrót"
        ' In front of the chart: Mono shows the dialog again under it as the first MDI child, where
        ' BringToFront alone does nothing, so it is sent back first.
        frmDerywacje.Show() : frmDerywacje.SendToBack() : frmDerywacje.BringToFront()
    End Sub

End Class
