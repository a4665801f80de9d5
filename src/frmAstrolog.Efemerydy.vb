' Menu handlers for the main form. Each one writes a set of shared fields (horoskop, ctr,
' blokspis, lw, aw, bw and others) and then passes control to the next form: frmDane, frmMiastaMR,
' frmMiastaDMR, frmPlanety, frmSzukanie or frm1. The usual order is: hide the main form, hide the
' menus with frmMenuHide, show the target form, write the subtitle with wpiszPodtytuł, then show
' the main form again. The fields are always set before the target form's Show call, so they are
' in place when that form appears. The harmonic submenu handlers and the two sort handlers do not
' switch forms; they change frmDane's controls or repaint frm1 in place. mnuMenuHarm_Click undoes
' the harmonic setup and returns to the menu.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets ctr to 1 and bewu to "12" before opening frmDane. This is one of three handlers here
    ''' that leave blokspis False; the other two are mnuAspektyEfem_Click and mnuIngresy_Click.
    ''' </summary>
    Private Sub mnuPlanetaEris_Click(sender As System.Object, e As System.EventArgs) Handles mnuPlanetaEris.Click
        horoskop = "planetariusz"
        ctr = 1
        blokspis = False
        bewu = "12"
        ' Show is modeless, so control comes straight back to this method. The main form is hidden
        ' only while the menus are hidden and the target form is shown, then it is shown again at
        ' once.
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Midpoints on the radix: lw "m" marks the midpoint view, and mnuSortStopnie_Click and
    ''' mnuSortPlanety_Click test for it later. aw is reset to "1" and ctr to 3.
    ''' </summary>
    Private Sub mnuMidpunktyRad_Click(sender As System.Object, e As System.EventArgs) Handles mnuMidpunktyRad.Click
        horoskop = "midpunktyRad"
        lw = "m" : aw = "1"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Same as the radix midpoint handler except for horoskop. aw is not reset here, so it keeps
    ''' whatever value the previous handler left in it.
    ''' </summary>
    Private Sub mnuMidpunktyTra_Click(sender As System.Object, e As System.EventArgs) Handles mnuMidpunktyTra.Click
        horoskop = "midpunktyTra"
        lw = "m"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Sorts by degrees. In the midpoint view (lw "m"), frm1 is set to 790×540 and the main form to
    ''' 810×610, which is 20 wider and 70 taller than frm1. zw then copies aw. In any other view,
    ''' kontharm "n" and odkryj "sort" are set instead. Both paths set wloz and refresh frm1 so it
    ''' redraws with the new sortuj.
    ''' </summary>
    Private Sub mnuSortStopnie_Click(sender As System.Object, e As System.EventArgs) Handles mnuSortStopnie.Click
        sortuj = True
        If lw = "m" Then
            frm1.Width = 790
            frm1.Height = 540
            Me.Width = 810
            Me.Height = 610
            zw = aw
        Else
            kontharm = "n"
            odkryj = "sort"
        End If
        wloz = True
        frm1.Refresh()
    End Sub
    ''' <summary>
    ''' Sorts by planets. In the midpoint view aw goes back to "1" and orient picks the layout. When
    ''' orient is True the window is wide: frm1 is 1270×540 and the main form 1290×610. When it is
    ''' False the window is tall: frm1 is 790×940 and the main form 810×1010. Both keep the same
    ''' 20/70 margin. The main form is hidden while it is resized. Outside the midpoint view it
    ''' falls back to the same kontharm/odkryj path as the degree sort.
    ''' </summary>
    Private Sub mnuSortPlanety_Click(sender As System.Object, e As System.EventArgs) Handles mnuSortPlanety.Click
        sortuj = False
        If lw = "m" Then
            aw = "1"
            If orient = True Then
                Me.Hide()
                frm1.Width = 1270
                frm1.Height = 540
                Me.Width = 1290
                Me.Height = 610
                Me.Show()
            Else
                Me.Hide()
                frm1.Width = 790
                frm1.Height = 940
                Me.Width = 810
                Me.Height = 1010
                Me.Show()
            End If
        Else
            kontharm = "n"
            odkryj = "sort"
        End If
        wloz = True
        frm1.Refresh()
    End Sub
    ''' <summary>
    ''' The three planetoid entries all open frmDane with blokspis True. The radix one sets typ 1
    ''' and ctr 1, the transit one sets typ 2 and ctr 3, and the period one leaves typ unchanged.
    ''' </summary>
    Private Sub mnuPlanetoidyRad_Click(sender As System.Object, e As System.EventArgs) Handles mnuPlanetoidyRad.Click
        horoskop = "planetoidy"
        ctr = 1
        blokspis = True
        typ = 1
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuTrandoPlanetoid_Click(sender As System.Object, e As System.EventArgs) Handles mnuTrandoPlanetoid.Click
        horoskop = "planetoidyOkres"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuTranPlanetoid_Click(sender As System.Object, e As System.EventArgs) Handles mnuTranPlanetoid.Click
        horoskop = "planetoidyTran"
        ctr = 3
        blokspis = True
        typ = 2
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' The clock does not go through a data-entry form. It sets ctr 0, lw "z", juld False and gFlag
    ''' 1, then shows frm1 directly with wloz set. It also calls wpiszTytuł rather than
    ''' wpiszPodtytuł.
    ''' </summary>
    Private Sub mnuZegary_Click(sender As System.Object, e As System.EventArgs) Handles mnuZegary.Click
        horoskop = "zegar"
        ctr = 0
        lw = "z"
        juld = False
        blokspis = True
        typ = 1
        ' The clock starts at the present moment, in the town kept in zegar.txt; its head names the
        ' clock, not the chart or the person of the job before.
        zegczas() : nieradix = "Zegar astrologiczny" : osoba1 = ""
        gFlag = 1
        Me.Hide()
        frmMenuHide()
        wloz = True
        frm1.Show()
        wpiszTytuł()
        Me.Show()
    End Sub


    ''' <summary>
    ''' Menu captions are Gold at rest and turn Black while the pointer moves over them. Every
    ''' MouseMove/MouseLeave pair in this class follows that rule.
    ''' </summary>
    Private Sub mnuZestaw_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuZestaw.MouseLeave
        mnuZestaw.ForeColor = Color.Gold
    End Sub
    Private Sub mnuZestaw_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuZestaw.MouseMove
        mnuZestaw.ForeColor = Color.Black
    End Sub
    Private Sub mnuAstrokar_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuAstrokar.MouseLeave
        mnuAstrokar.ForeColor = Color.Gold
    End Sub
    Private Sub mnuAstrokar_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuAstrokar.MouseMove
        mnuAstrokar.ForeColor = Color.Black
    End Sub
    Private Sub mnuEfemerydy_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuEfemerydy.MouseLeave
        mnuEfemerydy.ForeColor = Color.Gold
    End Sub
    Private Sub mnuEfemerydy_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuEfemerydy.MouseMove
        mnuEfemerydy.ForeColor = Color.Black
    End Sub
    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        ' The question is asked on every click. The backup path runs only when the answer is Yes
        ' and wyrazOpa is not already "backup". After a first Yes, wyrazOpa stays "backup", so a
        ' second Exit click ends in the timer branch even if the answer is Yes again. Every other
        ' case marks "meta", stops Timer2 and starts Timer1.
        If MsgBox("Czy chcesz zarchiwizować dane ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Archiwizacja danych horoskopowych") = MsgBoxResult.Yes And wyrazOpa <> "backup" Then
            wyrazOpa = "backup"
            frmMenuHide()
            Me.Hide()
            frmBackup.Show()
            Me.Show()
        Else
            wyrazOpa = "meta"
            Timer2.Stop()
            Timer1.Start()
        End If
    End Sub
    Private Sub mnuExit_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuExit.MouseLeave
        mnuExit.ForeColor = Color.Gold
    End Sub
    Private Sub mnuExit_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuExit.MouseMove
        mnuExit.ForeColor = Color.Black
    End Sub
    Private Sub mnuZegary_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuZegary.MouseLeave
        mnuZegary.ForeColor = Color.Gold
    End Sub


    ''' <summary>
    ''' aspefem and grafik together pick the variant that frmPlanety receives. aspektyEfemGraf is
    ''' True/True with aw "2" and bw "2". aspektyEfemTab is True/False with bw "3". efemerGraficz is
    ''' False/True with aw "1" and kw 4. This handler also reloads the menu with wczytajMenu(0) and
    ''' writes the subtitle before frmPlanety is shown, not after.
    ''' </summary>
    Private Sub mnuAspektyEfemGraf_Click(sender As System.Object, e As System.EventArgs) Handles mnuAspektyEfemGraf.Click

        horoskop = "aspektyEfemGraf"
        wczytajMenu(0)
        AktForm = 1

        ctr = 0
        blokspis = True
        lw = "f"
        sc = "0"
        aw = "2"
        bw = "2"

        aspefem = True
        grafik = True

        Me.Hide()
        frmMenuHide()
        wpiszPodtytuł()
        frmPlanety.Show()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The dynamic aspect ephemeris differs from mnuEfemerDynam_Click only in its horoskop value
    ''' and in the call to zakres. That call runs before the forms change. Both handlers open
    ''' frmMiastaDMR with tabele 1, aw "2" and bw "1".
    ''' </summary>
    Private Sub mnuAspektyEfemDynam_Click(sender As System.Object, e As System.EventArgs) Handles mnuAspektyEfemDynam.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "2"
        bw = "1"
        horoskop = "aspefedyn"
        zakres()

        Me.Hide()
        frmMenuHide()
        frmMiastaDMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuEfemerDynam_Click(sender As System.Object, e As System.EventArgs) Handles mnuEfemerDynam.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "2"
        bw = "1"
        horoskop = "efemedyn"

        Me.Hide()
        frmMenuHide()
        frmMiastaDMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Calls wczytajMenu(0) first, as mnuAspektyEfemGraf_Click does. It then sets sc "0", aw "1",
    ''' bw "2" and kw 4 before frmPlanety is shown.
    ''' </summary>
    Private Sub mnuEfemerGraf_Click(sender As System.Object, e As System.EventArgs) Handles mnuEfemerGraf.Click
        wczytajMenu(0)
        horoskop = "efemerGraficz"
        ctr = 0
        blokspis = True
        lw = "f"
        sc = "0"
        aw = "1"
        bw = "2"
        kw = 4
        aspefem = False
        grafik = True
        Me.Hide()
        frmMenuHide()
        wpiszPodtytuł()
        frmPlanety.Show()
        Me.Show()
    End Sub

    Private Sub mnuPomoc_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuPomoc.MouseLeave
        mnuPomoc.ForeColor = Color.Gold
    End Sub
    Private Sub mnuPomoc_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuPomoc.MouseMove
        mnuPomoc.ForeColor = Color.Black
    End Sub
    Private Sub mnuUstawNasze_Click(sender As System.Object, e As System.EventArgs) Handles mnuUstawNasze.Click
        ' Only a Yes answer does anything. It sets wyraz to "nasze" and opens frmUstawienia. A No
        ' answer leaves every field and form untouched.
        If MsgBox("Czy na pewno chcesz wczytać ustawienia standardowe i zastąpić nimi ustawienia Użytkownika ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wybór ustawień programu") = MsgBoxResult.Yes Then
            wyraz = "nasze"
            frmMenuHide()
            Me.Hide()
            frmUstawienia.Show()
            Me.Show()
        End If
    End Sub
    Private Sub mnuKonfiguracja_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuKonfiguracja.MouseLeave
        mnuKonfiguracja.ForeColor = Color.Gold
    End Sub
    Private Sub mnuKonfiguracja_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuKonfiguracja.MouseMove
        mnuKonfiguracja.ForeColor = Color.Black
    End Sub
    Private Sub mnuZegary_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuZegary.MouseMove
        mnuZegary.ForeColor = Color.Black
    End Sub


    ''' <summary>
    ''' The table form of the aspect ephemeris: aspefem True with grafik False, and bw "3". Here the
    ''' subtitle is written after frmPlanety is shown.
    ''' </summary>
    Private Sub mnuAspektyEfemTab_Click(sender As System.Object, e As System.EventArgs) Handles mnuAspektyEfemTab.Click
        horoskop = "aspektyEfemTab"
        ctr = 0
        blokspis = True
        lw = "f"
        sc = "0"
        aw = "2"
        bw = "3"
        aspefem = True
        grafik = False
        Me.Hide()
        frmMenuHide()
        frmPlanety.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' This is the only handler here that sets tabele to 2. bw becomes an empty string and easp 0.
    ''' ctr and blokspis are not touched, so they carry over from the previous handler. grafik is
    ''' set only after the menus are hidden, but still before frmPlanety.Show.
    ''' </summary>
    Private Sub mnuCykle_Click(sender As System.Object, e As System.EventArgs) Handles mnuCykle.Click
        horoskop = "cykle"
        lw = "f"
        aw = "14"
        cww = "n"
        easp = 0
        bw = ""
        aspefem = False
        tabele = 2
        Me.Hide()
        frmMenuHide()
        grafik = True
        frmPlanety.Show()
        wpiszPodtytuł()
        Me.Show()

    End Sub

    ''' <summary>
    ''' aw "4" and the "Aspekt planetarny" heading route frmSzukanie to the aspect search. ekon and
    ''' ebad both start at 1. mnuIngresy_Click repeats these settings with aw "5" and its own
    ''' heading.
    ''' </summary>
    Private Sub mnuAspektyEfem_Click(sender As System.Object, e As System.EventArgs) Handles mnuAspektyEfem.Click
        ctr = 0
        blokspis = False
        lw = "f"
        aw = "4"
        typ = 1
        nieradix = "Aspekt planetarny"
        ' Not from a pick in the data form's current list (spb, which Powrót and the toolbar read).
        spb = 0

        horoskop = "aspekty"
        ekon = 1
        ebad = 1
        Me.Hide()
        frmMenuHide()
        frmSzukanie.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuIngresy_Click(sender As System.Object, e As System.EventArgs) Handles mnuIngresy.Click
        ctr = 0
        blokspis = False
        lw = "f"
        aw = "5"
        typ = 1
        nieradix = "Ingres planetarny"
        horoskop = "ingresy"
        ekon = 1
        ebad = 1
        Me.Hide()
        frmMenuHide()
        frmSzukanie.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Both eclipse entries use horoskop and odkryj "zacma", so aw and zw tell them apart. The
    ''' lunar one sets "6" for both, and the solar one sets "7" for both and also bw "0".
    ''' </summary>
    Private Sub mnuZacKsiezyca_Click(sender As System.Object, e As System.EventArgs) Handles mnuZacKsiezyca.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "6"
        zw = "6"
        horoskop = "zacma"
        odkryj = "zacma"
        wyraz = wyraz
        Me.Hide()
        frmMenuHide()
        wyraz = wyraz
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuZacSlonca_Click(sender As System.Object, e As System.EventArgs) Handles mnuZacSlonca.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        bw = "0"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The phase table opens frmMiastaMR with sc "0" and aw "10". odkryj is set to "fazy" to match
    ''' horoskop.
    ''' </summary>
    Private Sub mnuFazy_Click(sender As System.Object, e As System.EventArgs) Handles mnuFazy.Click
        ctr = 0
        blokspis = True
        lw = "f"
        sc = "0"
        aw = "10"
        horoskop = "fazy"
        odkryj = "fazy"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Before frmMiastaMR is shown, bw gets the text "jałowy" and both np and nr are reset to 0.
    ''' </summary>
    Private Sub mnuPusty_Click(sender As System.Object, e As System.EventArgs) Handles mnuPusty.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "8"
        bw = "jałowy"

        horoskop = "pusty"

        np = 0
        nr = 0
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Shares aw "4" with mnuAspektyEfem_Click, and horoskop "krysztaly" separates the two. It sets
    ''' blokspis True and does not set nieradix, ekon or ebad, so those keep their earlier values.
    ''' </summary>
    Private Sub mnuKrysztaly_Click(sender As System.Object, e As System.EventArgs) Handles mnuKrysztaly.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "4"
        horoskop = "krysztaly"

        Me.Hide()
        frmMenuHide()
        frmSzukanie.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub


    ''' <summary>
    ''' pewu slots 1 and 2 are switched on and slots 3 to 17 off before frmMiastaMR opens. The Byte
    ''' loop counter covers 3 to 17 without overflow. mnuDobyLeona_Click sets the same flags.
    ''' </summary>
    Private Sub mnuDomyLeona_Click(sender As System.Object, e As System.EventArgs) Handles mnuDomyLeona.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "13"
        bw = "Leonowe"
        horoskop = "Leondomy"
        pewu(1) = True
        pewu(2) = True
        For i As Byte = 3 To 17
            pewu(i) = False
        Next
        nr = 0
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Uses the same aw "13", bw "Leonowe", nr 0 and pewu pattern as mnuDomyLeona_Click. Only
    ''' horoskop differs.
    ''' </summary>
    Private Sub mnuDobyLeona_Click(sender As System.Object, e As System.EventArgs) Handles mnuDobyLeona.Click
        horoskop = "Leondoby"
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "13"
        bw = "Leonowe"
        nr = 0
        pewu(1) = True
        pewu(2) = True
        For i As Byte = 3 To 17
            pewu(i) = False
        Next

        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Shares aw "13" and bw "Leonowe" with the other two Leon entries but does not touch pewu, so
    ''' the flags stay as the last handler left them.
    ''' </summary>
    Private Sub mnuPasmaLeona_Click(sender As System.Object, e As System.EventArgs) Handles mnuPasmaLeona.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "13"
        bw = "Leonowe"
        horoskop = "Leonpasma"
        nr = 0
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' All twelve horizon entries set horoskop "horyzont" and aw "15". bw is the item's place in
    ''' the menu order, from "1" here to "12" for mnuWZEris_Click. Adding a body means giving it the
    ''' next bw string with the same settings.
    ''' </summary>
    Private Sub mnuWZSlonce_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZSlonce.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "1"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZKsiezyc_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZKsiezyc.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "2"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZMerkury_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZMerkury.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "3"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZWenus_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZWenus.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "4"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZMars_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZMars.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "5"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZCeres_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZCeres.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "6"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZJowisz_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZJowisz.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "7"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZSaturn_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZSaturn.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "8"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZUran_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZUran.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "9"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZNeptun_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZNeptun.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "10"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuWZPluton_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZPluton.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "11"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The last horizon entry has bw "12", the highest value used in this group.
    ''' </summary>
    Private Sub mnuWZEris_Click(sender As System.Object, e As System.EventArgs) Handles mnuWZEris.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "15"
        bw = "12"
        horoskop = "horyzont"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Opens frmMiastaMR with aw "9" and tabele 1. Its handler differs from mnuTattwy_Click only in
    ''' aw and horoskop.
    ''' </summary>
    Private Sub mnuAgnihotra_Click(sender As System.Object, e As System.EventArgs) Handles mnuAgnihotra.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "9"
        horoskop = "agnihotra"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Opens frmMiastaMR with aw "11" and tabele 1. It sets no odkryj value, unlike the phase and
    ''' eclipse entries.
    ''' </summary>
    Private Sub mnuTattwy_Click(sender As System.Object, e As System.EventArgs) Handles mnuTattwy.Click
        ctr = 0
        tabele = 1
        blokspis = True
        lw = "f"
        aw = "11"
        horoskop = "tattwy"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuBiocykle_Click(sender As System.Object, e As System.EventArgs) Handles mnuBiocykle.Click

    End Sub
    ''' <summary>
    ''' Opens frmDane first and then makes menuHarmon visible. The harmonic handlers below rely on
    ''' frmDane already being open: they change its controls and the shared fields without switching
    ''' forms.
    ''' </summary>
    Private Sub mnuHarmon_Click(sender As System.Object, e As System.EventArgs) Handles mnuHarmon.Click
        horoskop = "harmon"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        menuHarmon.Visible = True
        Me.Show()
    End Sub
    ''' <summary>
    ''' Comparison of two charts: ctr 6. The harmonic diagram button is disabled and the optPrzez
    ''' option enabled.
    ''' </summary>
    Private Sub mnuPartnerHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuPartnerHarm.Click
        horoskop = "harmonpor"
        odkryj = ""
        okresowe = "n"
        ctr = 6
        blokspis = True
        frmDane.cmdDiagramHarm.Enabled = False
        frmDane.optPrzez.Enabled = True
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' Every non-period harmonic entry sets okresowe "n", clears odkryj and enables both
    ''' cmdDiagramHarm and optPrzez. This radix one keeps ctr at 1.
    ''' </summary>
    Private Sub mnuRadixHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuRadixHarm.Click
        ctr = 1
        blokspis = True
        horoskop = "harmon"
        odkryj = ""
        okresowe = "n"

        frmDane.cmdDiagramHarm.Enabled = True
        frmDane.optPrzez.Enabled = True
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' Transits also enable fraZakres, as the two harmonic direction handlers below do.
    ''' </summary>
    Private Sub mnuTranHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuTranHarm.Click
        ctr = 1
        blokspis = True
        horoskop = "harmontra"
        odkryj = ""
        okresowe = "n"
        frmDane.cmdDiagramHarm.Enabled = True
        frmDane.optPrzez.Enabled = True
        frmDane.fraZakres.Enabled = True
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' Period variants set okresowe "t" and disable the diagram button. They check optRazy before
    ''' disabling optPrzez, so the option left selected is never the one that was just disabled.
    ''' Here lw becomes "t".
    ''' </summary>
    Private Sub mnuTranOkresHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuTranOkresHarm.Click
        ctr = 1
        blokspis = True
        odkryj = ""
        okresowe = "t"
        horoskop = "okresharmontra"
        lw = "t"
        frmDane.cmdDiagramHarm.Enabled = False
        frmDane.optRazy.Checked = True
        frmDane.optPrzez.Enabled = False
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' Harmonic primary directions use okresowe "n" with the diagram button, optPrzez and fraZakres
    ''' all enabled.
    ''' </summary>
    Private Sub mnuDyrekPryHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuDyrekPryHarm.Click
        ctr = 1
        blokspis = True
        odkryj = ""
        okresowe = "n"
        horoskop = "harmondyrpry"

        frmDane.cmdDiagramHarm.Enabled = True
        frmDane.optPrzez.Enabled = True
        frmDane.fraZakres.Enabled = True
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' Same control setup as mnuDyrekPryHarm_Click; only horoskop differs.
    ''' </summary>
    Private Sub mnuDyrekSolHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuDyrekSolHarm.Click
        ctr = 1
        blokspis = True
        odkryj = ""
        okresowe = "n"
        horoskop = "harmondyrsol"

        frmDane.cmdDiagramHarm.Enabled = True
        frmDane.optPrzez.Enabled = True
        frmDane.fraZakres.Enabled = True
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' The period form of primary directions: lw "j", aw "1" and iws 1, with the same locked
    ''' controls as the other period entries.
    ''' </summary>
    Private Sub mnuDyrekOkresPryHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuDyrekOkresPryHarm.Click
        ctr = 1
        blokspis = True
        odkryj = ""
        okresowe = "t"
        horoskop = "okresharmondyrpry"
        lw = "j" : aw = "1" : iws = 1


        frmDane.cmdDiagramHarm.Enabled = False
        frmDane.optRazy.Checked = True
        frmDane.optPrzez.Enabled = False
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' The period form of solar directions: lw "j" with aw "2". iws is not set, unlike in the
    ''' primary version.
    ''' </summary>
    Private Sub mnuDyrekOkresSolHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuDyrekOkresSolHarm.Click
        ctr = 1
        blokspis = True
        odkryj = ""
        okresowe = "t"
        horoskop = "okresharmondyrsol"
        lw = "j" : aw = "2"

        frmDane.cmdDiagramHarm.Enabled = False
        frmDane.optRazy.Checked = True
        frmDane.optPrzez.Enabled = False
        wpiszPodtytuł()
    End Sub
    ''' <summary>
    ''' Only repaints frm1, with odkryj "kółka" and kontharm "n". wloz is set so the refresh takes
    ''' effect.
    ''' </summary>
    Private Sub mnuMidpunktyKolka_Click(sender As System.Object, e As System.EventArgs) Handles mnuMidpunktyKolka.Click
        kontharm = "n"
        odkryj = "kółka"
        wloz = True
        frm1.Refresh()
    End Sub
    Private Sub mnuMenuHarm_Click(sender As System.Object, e As System.EventArgs) Handles mnuMenuHarm.Click
        ' Reverses the harmonic setup. It hides menuHarmon and frmDane, resets gFlag to 0 and the
        ' window title, shows the menus, clears forma and sets horoskop to "menu". wczytajMenu(1)
        ' runs only after the main form is visible again.
        Me.Hide()
        menuHarmon.Hide()
        gFlag = 0
        frmDane.Hide()
        Me.Text = "ASTROLOG 5.0 DEMO"
        frmMenuShow()
        forma = Nothing
        horoskop = "menu"
        Me.Show()
        wczytajMenu(1)
    End Sub
End Class
