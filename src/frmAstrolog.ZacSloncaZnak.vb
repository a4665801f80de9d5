' Implements the menu commands of the main chart form. Most handlers do no calculation: they write
' a chart-type code into the shared horoskop variable and set shared flags such as ctr, blokspis,
' lw, aw, bw and tabele. They then hide the form and its menu, open an input form (frmDane,
' frmMiastaMR, frmMiastaDMR, frmMR, frmBiorytmy or frmZestaw) and show the form again; each such
' handler sets its flags before that form opens. Other handlers act on the chart already drawn:
' they change a setting or odkryj, set wloz to True and repaint frm1. The six-set, rectification
' and relocation commands first compare the current data with three fixed birth records and stop
' with a message for any other data.
Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles ew between "n" and "t", recomputes the graphic aspects, and updates the caption to
    ''' name the action the next click will take. It does nothing while horoskop is "domyGraficzne",
    ''' the chart type that the two house menu items further down set.
    ''' </summary>
    Private Sub mnuPółKwi_Click(sender As Object, e As EventArgs) Handles mnuPółKwi.Click

        If horoskop <> "domyGraficzne" Then

            If ew = "n" Then

                mnuPółKwi.Text = "Uwzględnij półsekstyl i kwinkunks"

                ' ew is switched before obliczAspektyGraficzne is called, so anything that reads
                ' ew during that call sees the new setting; the caption is changed only after the
                ' call returns.
                ew = "t"

                frmAspektyG.obliczAspektyGraficzne()

                mnuPółKwi.Text = "Pomiń półsekstyl i kwinkunks"

            Else

                ew = "n"
                frmAspektyG.obliczAspektyGraficzne()
                mnuPółKwi.Text = "Uwzględnij półsekstyl i kwinkunks"

            End If

        End If

    End Sub
    ''' <summary>
    ''' The twelve sign handlers that follow are identical except for bw, which runs from "1" here
    ''' to "12" in mnuRyb_Click in the menu's sign order. Each sets horoskop and odkryj to "zacma"
    ''' and then opens frmMiastaMR for place input.
    ''' </summary>
    Private Sub mnuBarana_Click(sender As Object, e As EventArgs) Handles mnuBarana.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "1"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        ' Same launch order as the other chart commands: hide this form and the menu, open the
        ' input form, write the subtitle, then show this form again.
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuByka_Click(sender As Object, e As EventArgs) Handles mnuByka.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "2"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuBliźniat_Click(sender As Object, e As EventArgs) Handles mnuBliźniat.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "3"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuRaka_Click(sender As Object, e As EventArgs) Handles mnuRaka.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "4"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuLwa_Click(sender As Object, e As EventArgs) Handles mnuLwa.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "5"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuPanny_Click(sender As Object, e As EventArgs) Handles mnuPanny.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "6"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub
    Private Sub mnuWagi_Click(sender As Object, e As EventArgs) Handles mnuWagi.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "7"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuSkorpiona_Click(sender As Object, e As EventArgs) Handles mnuSkorpiona.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "8"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuStrzelca_Click(sender As Object, e As EventArgs) Handles mnuStrzelca.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "9"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuKoziorożca_Click(sender As Object, e As EventArgs) Handles mnuKoziorożca.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "10"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuWodnika_Click(sender As Object, e As EventArgs) Handles mnuWodnika.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "11"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"

        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuRyb_Click(sender As Object, e As EventArgs) Handles mnuRyb.Click

        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "12"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"

        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Acts only when rektzeg is True; otherwise the click is ignored.
    ''' </summary>
    Private Sub mnuDwazegary_Click(sender As Object, e As EventArgs) Handles mnuDwazegary.Click

        If rektzeg = True Then

            ' While two clocks are shown, the relocation, city change, magnifier, print, PDF, copy
            ' and image commands are hidden or disabled.
            mnuZegAsp.Visible = False
            zegasp = False
            mnuRelokacja.Visible = False
            mnuZmianaMiasta.Visible = False
            imgLupa.Visible = False

            imgDruk.Enabled = False
            imgPDF.Enabled = False
            mnuDruk.Enabled = False
            mnuKopia.Enabled = False
            mnuObraz.Enabled = False

            odkryj = "2zegary"

            ' With lupka set, frm1 follows the form's current size less a 20 px width and 70 px
            ' height margin; otherwise both get a fixed layout of 1270x540 inside 1290x610.
            If lupka = True Then

                frm1.Height = MyBase.Height - 70
                frm1.Width = MyBase.Width - 20

            Else

                frm1.Height = 540
                MyBase.Height = 610
                frm1.Width = 1270
                MyBase.Width = 1290

            End If

            ' Centres the form on a screen of pixX by pixY pixels; for example, pixX 1920 and
            ' width 1290 give Left = (1920 - 1290) / 2 = 315, and pixY 1080 and height 610 give
            ' Top = 235.
            MyBase.Left = CInt((pixX - MyBase.Width) / 2)
            MyBase.Top = CInt((pixY - MyBase.Height) / 2)

            wloz = True
            frm1.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Opens frmMiastaDMR for daily tattwa input with tables enabled; here the subtitle is written
    ''' before the input form is shown.
    ''' </summary>
    Private Sub mnuTattwyDzienne_Click(sender As Object, e As EventArgs) Handles mnuTattwyDzienne.Click

        ctr = 0
        tabele = 1
        blokspis = True
        horoskop = "tattwydzienne"

        Me.Hide()
        frmMenuHide()
        wpiszPodtytuł()

        frmMiastaDMR.Show()

        MyBase.Show()

    End Sub
    ''' <summary>
    ''' Prepares the six-solar-return set, then draws it with wybierzHoroskop only if the check
    ''' below passes.
    ''' </summary>
    Private Sub mnuZestaw6_Click(sender As Object, e As EventArgs) Handles mnuZestaw6.Click

        zestaw = 7
        odkryj = "zestaw"
        zestring = "6"
        zestile = 6

        ' In VB And binds tighter than Or, so each line is one complete record (year, month, day,
        ' hour, minute, city) compared against the A-suffixed values, and any single full match
        ' lets the command proceed.
        If Not (yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław" Or
                yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa" Or
                yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków") Then

            MsgBox("Zestaw 6 solariuszy w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo",
                        MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")

            Exit Sub

        End If

        lupKopia = 0
        Call wybierzHoroskop(graph)

    End Sub
    ''' <summary>
    ''' The light and heavy house variants differ only in bw ("2" here, "1" below); both use ctr = 3
    ''' and open frmDane.
    ''' </summary>
    Private Sub mnuDomyLekkie_Click(sender As Object, e As EventArgs) Handles mnuDomyLekkie.Click

        lw = "t"
        horoskop = "domyGraficzne"
        ctr = 3
        bw = "2"
        blokspis = True

        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuDomyCiężkie_Click(sender As Object, e As EventArgs) Handles mnuDomyCiężkie.Click

        lw = "t"
        horoskop = "domyGraficzne"
        ctr = 3
        bw = "1"
        blokspis = True

        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' The three midpoint handlers differ only in the horoskop code (directions, transits,
    ''' progressions); ctr is set after the menu is hidden but before frmDane opens.
    ''' </summary>
    Private Sub mnuMidDyr_Click(sender As Object, e As EventArgs) Handles mnuMidDyr.Click

        horoskop = "dyrekMid"
        blokspis = True
        tabele = 1

        Me.Hide()
        frmMenuHide()

        ctr = 1
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuMidTra_Click(sender As Object, e As EventArgs) Handles mnuMidTra.Click

        horoskop = "tranzMid"
        blokspis = True
        tabele = 1

        Me.Hide()
        frmMenuHide()

        ctr = 1
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuMidPro_Click(sender As Object, e As EventArgs) Handles mnuMidPro.Click

        horoskop = "progrMid"
        blokspis = True
        tabele = 1

        Me.Hide()
        frmMenuHide()

        ctr = 1
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Unlike the midpoint handlers, this one opens frmMR with bw = "2" and writes no subtitle.
    ''' </summary>
    Private Sub mnuRetroPlanet_Click(sender As Object, e As EventArgs) Handles mnuRetroPlanet.Click

        horoskop = "retroPlanet"
        blokspis = True
        tabele = 1

        Me.Hide()
        frmMenuHide()

        ctr = 1
        bw = "2"
        frmMR.Show()

        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Syzygy and animodar share the same setup except for aw ("19" and "20") and the horoskop
    ''' code.
    ''' </summary>
    Private Sub mnuSyzygia_Click(sender As Object, e As EventArgs) Handles mnuSyzygia.Click

        lw = "f"
        aw = "19"
        horoskop = "syzygia"
        ctr = 1
        blokspis = True

        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    Private Sub mnuAnimodar_Click(sender As Object, e As EventArgs) Handles mnuAnimodar.Click

        lw = "f"
        aw = "20"
        horoskop = "animodar"
        ctr = 1
        blokspis = True

        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Sets the night-birth menu checks when the pointer enters the Arabic parts menu: a value of
    ''' 45 in iDruk(22) checks "Tak", 43 checks "Nie", and any other value leaves both unchecked.
    ''' CByte raises an OverflowException for a value outside 0 to 255.
    ''' </summary>
    Private Sub mnuPunktyArabskie_MouseEnter(sender As Object, e As EventArgs) Handles mnuPunktyArabskie.MouseEnter

        mnuUrodzenieNocneTak.Checked = CByte(iDruk(22)) = 45
        mnuUrodzenieNocneNie.Checked = CByte(iDruk(22)) = 43

    End Sub

    Private Sub mnuProgSekPor_Click(sender As Object, e As EventArgs) Handles mnuProgSekPor.Click

        horoskop = "partnerProg"

        ctr = 6
        blokspis = True
        ' Maps iDruk(33) to the secondary progression key: 1 gives "Naibod", 2 gives "Solar", and
        ' any other value, including 0, gives "Time".
        If iDruk(33) = 1 Then

            kluczSekTer = "Naibod"

        ElseIf iDruk(33) = 2 Then

            kluczSekTer = "Solar"

        Else

            kluczSekTer = "Time"

        End If

        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        Me.Hide()
        frmMenuHide()

        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Reuses frmDane's swap button handler directly, passing this menu's sender and arguments,
    ''' then repaints frm1 so the chart reflects the swapped persons.
    ''' </summary>
    Private Sub mnuZamienOsoby_Click(sender As Object, e As EventArgs) Handles mnuZamienOsoby.Click
        Call frmDane.cmdZamien12_Click(sender, e)

        wloz = True
        frm1.Refresh()

    End Sub

    Private Sub mnuListaKopii_Click(sender As Object, e As EventArgs) Handles mnuListaKopii.Click

        frmTabelaKopii.Show()
        frmTabelaKopii.BringToFront()

    End Sub
    ''' <summary>
    ''' Opens frmBiorytmy; horoskop is set after this form is hidden, and frmMenuHide is not called
    ''' here.
    ''' </summary>
    Private Sub mnuBiorytmy_Click(sender As Object, e As EventArgs) Handles mnuBiorytmy.Click

        ctr = 0
        tabele = 1

        Me.Hide()
        horoskop = "biorytmy"

        frmBiorytmy.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Although named after another menu item, this handler is wired to mnuBiorezonans; it clears
    ''' blokspis and horoskopbiezacy and empties lw before opening frmDane.
    ''' </summary>
    Private Sub mnuHumanDesign_Click(sender As Object, e As EventArgs) Handles mnuBiorezonans.Click

        horoskop = "biorezonans"
        blokspis = False
        horoskopbiezacy = False

        Me.Hide()
        frmMenuHide()

        ctr = 1
        lw = ""
        wpiszPodtytuł()
        frmDane.Show()
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Uses lw = "@" with ctr = 1 and then opens frmDane like the other single-chart commands.
    ''' </summary>
    Private Sub mnuJonas_Click(sender As Object, e As EventArgs) Handles mnuJonas.Click

        horoskop = "jonas"
        lw = "@"
        ctr = 1
        blokspis = True

        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        MyBase.Show()

    End Sub


    Private Sub mnuZestaw_Click(sender As Object, e As EventArgs) Handles mnuZestaw.Click

        ctr = 0

        Me.Hide()
        frmMenuHide()

        horoskop = "zestaw"
        frmZestaw.Show()
        MyBase.Show()

    End Sub
    Private Sub mnuZakres_Click(sender As Object, e As EventArgs) Handles mnuZakres.Click

        ' Flips zz on each click, then repaints frm1 with odkryj set to "figury"; zapTyp takes each
        ' person's own aspects (avrad, avpam) with the orbs zz chooses.
        If zz = False Then

            zz = True

        Else

            zz = False

        End If

        odkryj = "figury"
        zapTyp()
        wloz = True
        frm1.Refresh()

    End Sub
    ''' <summary>
    ''' Opens frmZegar and hides its own menu item, so this handler cannot be reached from the menu
    ''' again until something makes the item visible.
    ''' </summary>
    Private Sub mnuZegarAuto_Click(sender As Object, e As EventArgs) Handles mnuZegarAuto.Click

        frmZegar.Show()
        mnuZegarAuto.Visible = False

    End Sub

    ''' <summary>
    ''' Uses the same chart settings as mnuAnimodar_Click (lw "f", aw "20", horoskop "animodar").
    ''' Instead of opening frmDane, it retitles and repaints the chart already loaded for the
    ''' current person.
    ''' </summary>
    Private Sub mnuRektyfTradycyjna_Click(sender As Object, e As EventArgs) Handles mnuRektyfTradycyjna.Click

        If foremka = "GwiazdOpis" Then

            frmGwiazdOpis.Close()

        End If

        ' Same three-record check as the six-set command, but applied to the unsuffixed current
        ' chart values y, m, d, g, f and mt.
        If Not (y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław" Or
                y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa" Or
                y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków") Then

            MsgBox("Rektyfikację w wersji Demo można wykonać jedynie dla horoskopów umieszczonych w spisie Demo",
                            vbInformation, "Rektyfikacja horoskopu")

            Exit Sub

        End If

        lw = "f"
        aw = "20"
        horoskop = "animodar"
        Call wpiszTytuł()
        wloz = True
        frm1.Refresh()

    End Sub

    ''' <summary>
    ''' Closes the star description window if it is the active one, applies the three-record check,
    ''' then opens the relocation dialog.
    ''' </summary>
    Private Sub mnuRelokacja_Click(sender As Object, e As EventArgs) Handles mnuRelokacja.Click

        If foremka = "GwiazdOpis" Then

            frmGwiazdOpis.Close()

        End If

        If Not (y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław" Or
                y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa" Or
                y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków") Then

            MsgBox("Relokacji w wersji Demo można dokonać jedynie dla horoskopów umieszczonych w spisie Demo",
                            vbInformation, "Relokacja horoskopu")

            Exit Sub

        End If

        ' derel becomes 1 unless aw is "l"; otherwise derel keeps whatever value it already has.
        If aw <> "l" Then derel = 1

        ' Copies the current city and place values into the r-suffixed variables at click time,
        ' before frmRelokacja opens.
        mer = mt
        ptwr = ptw
        l1r = l1m
        l2r = l2m
        b1r = b1m
        b2r = b2m
        dgr = dg
        sgr = sg
        mpor = mpol
        odkryj = ""
        ' In front of the chart: Mono shows the dialog again under it as the first MDI child, where
        ' BringToFront alone does nothing, so it is sent back first.
        frmRelokacja.Show() : frmRelokacja.SendToBack() : frmRelokacja.BringToFront()

    End Sub
    ''' <summary>
    ''' Starts user-defined rectification: after the same window close and three-record check, it
    ''' clears odkryj, sets aw to "r" and rektkol to True, then opens frmRektyfikacja.
    ''' </summary>
    Private Sub mnuRektyfWłasna_Click(sender As Object, e As EventArgs) Handles mnuRektyfWłasna.Click

        If foremka = "GwiazdOpis" Then

            frmGwiazdOpis.Close()

        End If

        If Not (y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław" Or
                y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa" Or
                y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków") Then

            MsgBox("Rektyfikację w wersji Demo można wykonać jedynie dla horoskopów umieszczonych w spisie Demo",
                            vbInformation, "Rektyfikacja horoskopu")

            Exit Sub

        End If

        odkryj = ""
        aw = "r"
        rektkol = True
        frmRektyfikacja.Show()
        MyBase.Show()

    End Sub
End Class
