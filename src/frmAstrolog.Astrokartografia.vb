' Menu and form-event handlers on the main form that move the user between views: symbol tables,
' orbit tables, the sphere, astrocartography with its region maps and line views, and aspect
' selection. Most view handlers share one sequence: hide this form, call frmMenuHide, set shared
' fields, show the target form, then set the caption or call wpiszPodtytuł, and show this form
' again. All state passes through shared fields such as horoskop, lw, odkryj, astromapa and wloz,
' assigned before or around the target form's Show call. The astrokan handlers act only after
' mnuAstrokartografia_Click has set horoskop to "astrokar". Two form events gate the menus: one
' enables them on mouse movement once the form is fully opaque, the other re-shows them on move
' while in the menu state.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

#Region "MENU TWORZENIA TABEL"

    Private Sub mnuSymbolikaPlanet_Click(sender As Object, e As EventArgs) Handles mnuSymbolikaPlanet.Click
        ' The order is hide, frmMenuHide, show the symbol form, retitle, and Me.Show last; the
        ' other symbol and orbit handlers repeat it and differ only in the target form and title.
        Me.Hide()
        frmMenuHide()
        frmSymbolPlanety.Show()
        ' The caption is the fixed prefix plus tytuł, so tytuł keeps the spaced-out title for
        ' later reuse.
        tytuł = "A S T R O L O G I C Z N A    S Y M B O L I K A    P L A N E T"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuZnakiZodiaku_Click(sender As Object, e As EventArgs) Handles mnuZnakiZodiaku.Click
        Me.Hide()
        frmMenuHide()
        frmSymbolZodiak.Show()
        tytuł = "A S T R O L O G I C Z N A    S Y M B O L I K A    Z N A K Ó W    Z O D I A K U"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuSymbolAspekty_Click(sender As Object, e As EventArgs) Handles mnuSymbolAspekty.Click
        Me.Hide()
        frmMenuHide()
        frmSymbolAspekty.Show()
        tytuł = "A S T R O L O G I C Z N A    S Y M B O L I K A    A S P E K T Ó W"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuSfera_Click(sender As Object, e As EventArgs) Handles mnuSfera.Click
        ' Unlike the symbol handlers, this one sets no caption itself; wpiszPodtytuł runs after
        ' these assignments, so it sees horoskop = "sfera". Timer2 is stopped and Panel1 hidden
        ' before frmMiastaDMR opens.
        ctr = 0
        blokspis = True
        lw = "f"
        tw = 0
        aw = "3"
        tabele = 1
        horoskop = "sfera"
        grafik = False
        Me.Hide()
        frmMenuHide()
        Timer2.Stop()
        Panel1.Visible = False
        frmMiastaDMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuSymbolFigury_Click(sender As Object, e As EventArgs) Handles mnuSymbolFigury.Click
        Me.Hide()
        frmMenuHide()
        frmSymbolFigury.Show()
        tytuł = "A S T R O L O G I C Z N A   S Y M B O L I K A   F I G U R   P L A N E T A R N Y C H"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuOrbityGeoCiezkie_Click(sender As Object, e As EventArgs) Handles mnuOrbityGeoCiezkie.Click
        ' The four orbit handlers differ only in wyraz ("geo" or "helio"), lekkie and the title,
        ' giving four combinations; the title's heavy/light wording follows lekkie.
        wyraz = "geo"
        lekkie = False
        Me.Hide()
        frmMenuHide()
        ' frmSferyczne is closed before frmSfera is shown, so only one of the two is open after
        ' any orbit choice.
        frmSferyczne.Close()
        frmSfera.Show()
        tytuł = "U P R O S Z C Z O N E   O R B I T Y   G E O C E N T R Y C Z N E   I   W S P Ó Ł R Z Ę D N E   P L A N E T   C I Ę Ż K I C H"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuOrbityGeoLekkie_Click(sender As Object, e As EventArgs) Handles mnuOrbityGeoLekkie.Click
        wyraz = "geo"
        lekkie = True
        Me.Hide()
        frmMenuHide()
        frmSferyczne.Close()
        frmSfera.Show()
        tytuł = "U P R O S Z C Z O N E   O R B I T Y   G E O C E N T R Y C Z N E   I   W S P Ó Ł R Z Ę D N E   P L A N E T   L E K K I C H"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuOrbityHelioCiezkie_Click(sender As Object, e As EventArgs) Handles mnuOrbityHelioCiezkie.Click
        wyraz = "helio"
        lekkie = False
        Me.Hide()
        frmMenuHide()
        frmSferyczne.Close()
        frmSfera.Show()
        tytuł = "U P R O S Z C Z O N E   O R B I T Y   H E L I O C E N T R Y C Z N E   I   W S P Ó Ł R Z Ę D N E   P L A N E T   C I Ę Ż K I C H"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuOrbityHelioLekkie_Click(sender As Object, e As EventArgs) Handles mnuOrbityHelioLekkie.Click
        wyraz = "helio"
        lekkie = True
        Me.Hide()
        frmMenuHide()
        frmSferyczne.Close()
        frmSfera.Show()
        tytuł = "U P R O S Z C Z O N E   O R B I T Y   H E L I O C E N T R Y C Z N E   I   W S P Ó Ł R Z Ę D N E   P L A N E T   L E K K I C H"
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Me.Show()
    End Sub

    Private Sub mnuAstrokartografia_Click(sender As Object, e As EventArgs) Handles mnuAstrokar.Click
        ' ctr is 1 here but 0 in mnuSfera_Click, and blokspis is set True in both.
        ctr = 1
        blokspis = True
        horoskop = "astrokar"
        ' The chart from frmDane is a radix (lw "r"), whose Powrót leads to the map, as mnuRadix sets it.
        lw = "r"
        ' odkryj and astrowyraz are cleared so that only a later astrokan handler sets them, each
        ' to its own value.
        odkryj = ""
        astrowyraz = ""
        bw = ""
        mapkol = True
        Me.Hide()
        frmMenuHide()
        wpiszPodtytuł()
        frmDane.Show()
        Me.Show()
    End Sub

    Private Sub mnuEuropa_Click(sender As Object, e As EventArgs) Handles mnuEuropa.Click
        ' Each region handler only swaps astromapa and sets wloz before wpiszTytuł and
        ' frm1.Refresh; the region text keeps its Polish diacritics, as in "Świat".
        astromapa = "Europa"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuSwiat_Click(sender As Object, e As EventArgs) Handles mnuSwiat.Click
        astromapa = "Świat"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAfryka_Click(sender As Object, e As EventArgs) Handles mnuAfryka.Click
        astromapa = "Afryka"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAmerykaPld_Click(sender As Object, e As EventArgs) Handles mnuAmerykaPld.Click
        astromapa = "Ameryka Południowa"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAmerykaPln_Click(sender As Object, e As EventArgs) Handles mnuAmerykaPln.Click
        astromapa = "Ameryka Północna"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAmerykaSrodk_Click(sender As Object, e As EventArgs) Handles mnuAmerykaSrodk.Click
        astromapa = "Ameryka Środkowa"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAustralia_Click(sender As Object, e As EventArgs) Handles mnuAustralia.Click
        astromapa = "Australia"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAzja_Click(sender As Object, e As EventArgs) Handles mnuAzja.Click
        astromapa = "Azja"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuBliskiWsch_Click(sender As Object, e As EventArgs) Handles mnuBliskiWsch.Click
        astromapa = "Bliski Wschód"
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub mnuAstrokanC_Click(sender As Object, e As EventArgs) Handles mnuAstrokanC.Click
        ' Without the astrokar state set by mnuAstrokartografia_Click the click does nothing.
        If horoskop = "astrokar" Then
            odkryj = "astrokan"
            Me.Hide()
            frmMenuHide()
            ' orient picks which strip form is hidden; only the one it selects is hidden here.
            If Not orient Then
                frmAstropas.Hide()
            Else
                frmAstropasH.Hide()
            End If
            frm1.Hide()
            frmAstrokanC.Show()
            Me.Show()
        End If
    End Sub

    Private Sub mnuAstrokanM_Click(sender As Object, e As EventArgs) Handles mnuAstrokanM.Click
        If horoskop = "astrokar" Then
            ' This variant stores "astropas" in odkryj, not "astrokan", and also sets astrowyraz
            ' to "Astrokart".
            odkryj = "astropas"
            Me.Hide()
            frmMenuHide()
            If Not orient Then
                frmAstropas.Hide()
            Else
                frmAstropasH.Hide()
            End If
            frm1.Hide()
            astrowyraz = "Astrokart"
            ' lstLinia is emptied before Show, so the list never carries lines over from an
            ' earlier opening.
            frmAstrokanM.lstLinia.Items.Clear()
            frmAstrokanM.Show()
            Me.Show()
        End If
    End Sub

    Private Sub mnuWyborAspektow_Click(sender As Object, e As EventArgs) Handles mnuWyborAspektow.Click
        ' When frmDerywacje is showing, it is hidden, partra cleared and frm1 refreshed with wloz
        ' set, all before menuNie runs.
        If frmDerywacje.Visible Then
            frmDerywacje.Visible = False
            partra = ""
            wloz = True
            frm1.Refresh()
        End If
        menuNie()
        ' In front of the chart: shown again, Mono keeps it under it as the first MDI child, so it is
        ' sent back first (as mnuRelokacja_Click).
        frmHorPlan.Show() : frmHorPlan.SendToBack() : frmHorPlan.BringToFront()
    End Sub

#End Region

    Private Sub frmAstrolog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Menus stay disabled until Opacity reaches exactly 1. porownaj runs only on the first
        ' opaque move, because sprawdz is set True right after; the menus are re-enabled on every
        ' such move.
        If Me.Opacity = 1 Then
            If sprawdz = False Then
                porownaj()
                sprawdz = True
            End If
            Me.menuAstrolog1.Enabled = True
            Me.menuAstrolog2.Enabled = True
        End If

    End Sub

    Private Sub frmAstrolog_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' lw is a String, and VB's = treats Nothing and "" as equal, so both an unset and an empty
        ' lw pass; And evaluates both sides.
        If horoskop = "menu" And lw = Nothing Then
            Me.menuAstrolog1.Visible = True
            Me.menuAstrolog2.Visible = True
            Me.Panel1.Visible = True
        End If
    End Sub

End Class
