' Handles the form's mouse, visibility, focus-cue, fade-timer, resize and deactivation events, all
' reading and writing shared state such as lupka, odkryj, horoskop and the skala factors. A mouse
' move first drops out in modes where it must do nothing, then rescales the hover label's font and
' passes control to astroMove or horoskopMove, hiding the label only when neither takes it. A
' mouse release resets the info strip on frmAstropas or frmAstropasH and may then show the label
' or copy wyraz into that strip. Timer2 runs an opacity fade out and back in, and Deactivate
' strips the shortcut keys from eight frmAstrolog menu items.
Imports System

Partial Public Class frm1
    Inherits System.Windows.Forms.Form

    Private Sub frm1_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' VB's Or and And do not short-circuit, so every operand here is evaluated even when
        ' frmEdytor is visible; any true branch ends the handler before the label is touched.
        If frmEdytor.Visible Or lw = "e" Or (lw = "r" And (rektkol = True Or Not (odkryj = Nothing Or odkryj = "astropas" Or
                                         odkryj = "Elekcja" Or odkryj = "wieleplanet" Or odkryj = "figuryEfem"))) Or
         (Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" And mundowyraz = False) Or (nieradix = "Persona" And
         odkryj = "persona") Then Exit Sub

        If lupka Then
            ' The base height is 540, or 660 when lw is "v" or horoskop ends in "mundoskop",
            ' because True converts to -1 and -120 * -1 adds 120. With a width of 635 and a height
            ' of 540 outside those modes, skalaX is 0.5 and skalaY is 1.
            skalaX = Me.Width / 1270
            skalaY = Me.Height / (540 - 120 * (lw = "v" Or Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop"))
            ' The smaller factor wins, so the scaled content fits both dimensions; the example
            ' above gives skalaF 0.5.
            If skalaX < skalaY Then skalaF = skalaX Else skalaF = skalaY
        Else
            ' Without lupka the scale stays 1, so the label font keeps its 8.25-point base size.
            skalaX = 1
            skalaY = 1
            skalaF = 1
        End If
        ' The font is rebuilt from the base size on every move, e.g. skalaF 0.5 gives 4.125
        ' points.
        ' A font equal to the old one is not taken by the label, so the one it drops is disposed.
        Dim staryFont As Font = lblLeon.Font
        Dim nowyFont As New Font(staryFont.Name, 8.25 * skalaF, staryFont.Style, staryFont.Unit)
        lblLeon.Font = nowyFont
        If lblLeon.Font Is nowyFont Then staryFont.Dispose() Else nowyFont.Dispose()

        ' MouseButtons = Nothing compares against 0, which is MouseButtons.None, so astroMove runs
        ' only while no button is held. Exit Sub keeps the label from being hidden below.
        If lw = "v" And MouseButtons = Nothing And AktForm = 1 And (odkryj = "" Or odkryj = "astropas") And (byl = 0 Or Not x1 = x1astro Or Not y1 = y1astro) Then astroMove() : Exit Sub

        ' In the remaining modes other than "v" and "h", horoskopMove needs leonzodiak > 0 or ter.
        ' Exit Sub again skips the hiding step.
        If lw <> "v" And lw <> "h" And (leonzodiak > 0 Or ter) And ((typ = 1 And (odkryj = Nothing Or odkryj = "astropas" Or
         odkryj = "Elekcja" Or odkryj = "wieleplanet" Or odkryj = "figuryEfem")) Or gwiazda(0) Or arab(0) Or Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" Or
         horoskop = "profeksol" Or horoskop = "antiscia" Or (typ = 2 And (odkryj = Nothing Or odkryj = "figuryTranzyt" Or
         horoskop = "doradixu") And Not (lw = "h" Or lw = "m" Or Mid(horoskop, 5, 5) = "Okres" Or nieradixA = "Harmoniczna" Or
         Microsoft.VisualBasic.Right(horoskop, 4) = "harm" Or Microsoft.VisualBasic.Left(horoskop, 6) = "harmon")) Or typ = 3 Or typ = 4) Then horoskopMove() : Exit Sub

        ' This is reached only when neither move handler took the event, so the hover label is
        ' hidden and emptied.
        lblLeon.Visible = False
        If foremka = "GwiazdOpis" Then frmGwiazdOpis.Close()
        lblLeon.Text = Nothing
    End Sub

    Private Sub frm1_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        ' While the editor is visible, a release is ignored unless lw is "v".
        If frmEdytor.Visible And Not lw = "v" Then Exit Sub

        blokujMysze = Nothing
        ' Both branches make the same reset on different forms: town labels are shown, the Domy,
        ' Kolko and Planety labels are hidden, and the three texts are left-aligned.
        If Not orient Then
            frmAstropas.lblMiasta1.Visible = True
            frmAstropas.lblDomy.Visible = False
            frmAstropas.lblMiasta2.Visible = True
            frmAstropas.lblKolko.Visible = False
            frmAstropas.lblMiasta3.Visible = True
            frmAstropas.lblPlanety.Visible = False

            frmAstropas.lblMapa.TextAlign = ContentAlignment.MiddleLeft
            frmAstropas.lblPołożenie.TextAlign = ContentAlignment.MiddleLeft
            frmAstropas.lblCzas.TextAlign = ContentAlignment.MiddleLeft

            frmAstropas.lblMapa.Text = "Mapa : " & astromapa
            frmAstropas.lblPołożenie.Text = "Położenie : " & frmAstrolog.mnuCzas.Text
            frmAstropas.lblCzas.Text = "Najbliższe miejscowości : " & Trim(byl.ToString)
        Else
            frmAstropasH.lblMiasta1.Visible = True
            frmAstropasH.lblDomy.Visible = False
            frmAstropasH.lblMiasta2.Visible = True
            frmAstropasH.lblKolko.Visible = False
            frmAstropasH.lblMiasta3.Visible = True
            frmAstropasH.lblPlanety.Visible = False

            frmAstropasH.lblMapa.TextAlign = ContentAlignment.MiddleLeft
            frmAstropasH.lblPołożenie.TextAlign = ContentAlignment.MiddleLeft
            frmAstropasH.lblCzas.TextAlign = ContentAlignment.MiddleLeft

            frmAstropasH.lblMapa.Text = "Mapa : " & astromapa
            frmAstropasH.lblPołożenie.Text = "Położenie : " & frmAstrolog.mnuCzas.Text
            frmAstropasH.lblCzas.Text = "Najbliższe miejscowości : " & Trim(byl.ToString)
        End If

        ' Each astromapa name has its own box of y0 and x0 bounds. A name not listed matches
        ' nothing; for example, "Europa" with y0 50 and x0 20 passes. Only a left-button release
        ' counts.
        If lw = "v" And ((astromapa = "Świat" And y0 <= 70.1 And y0 >= -60.1 And x0 <= 180 And x0 >= -180) Or (astromapa = "Afryka" And y0 >= -38.56 And y0 <= 41.02 And
            x0 >= -19.85 And x0 <= 52.03) Or (astromapa = "Europa" And y0 >= 34.6 And y0 <= 72.28 And x0 >= -13.53 And x0 <= 58.48) Or (astromapa = "Azja" And y0 >= -11.4 And
            y0 <= 68.45 And x0 >= 47.85 And x0 <= 189.8) Or (astromapa = "Ameryka Północna" And y0 >= 12.41 And y0 <= 70 And x0 >= -170.74 And x0 <= -50.4) Or (astromapa = "Ameryka Południowa" And y0 >= -58.85 And
            y0 <= 14.51 And x0 >= -92.56 And x0 <= -33.3) Or (astromapa = "Ameryka Środkowa" And y0 >= 2.41 And y0 <= 32.06 And x0 >= -122.2 And x0 <= -50.3) Or (astromapa = "Australia" And y0 >= -47 And
            y0 <= -10 And x0 >= 111.9 And x0 <= 180) Or (astromapa = "Bliski Wschód" And y0 >= 20.83 And y0 <= 49.03 And x0 >= 32.3 And x0 <= 76.8)) And e.Button = System.Windows.Forms.MouseButtons.Left And AktForm = 1 And
                (odkryj = "" Or odkryj = "astropas") Then
            ' With astrotyp "jedno" and op 1, a y0 within z1Astro of z2 shows the label and keeps
            ' the freshly reset strip text.
            If astrotyp = "jedno" And op = 1 And Math.Abs(y0 - z2) <= z1Astro Then lblLeon.Visible = True : Exit Sub

            ' In every other case wyraz replaces the town text only if the label is already
            ' visible.
            If lblLeon.Visible Then
                If Not orient Then frmAstropas.lblCzas.Text = wyraz Else frmAstropasH.lblCzas.Text = wyraz
            End If
        End If
    End Sub

    Private Sub frm1_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' A hidden form with gwiazda(0) set closes frmGwiazdOpis.
        If gwiazda(0) And Not Me.Visible Then frmGwiazdOpis.Close()
        ' Under Mono the map shown again from the data form (Nowy, which clears odkryj) raises no
        ' Activated, where Windows activates it: frm1_Activated shows its strip.
        If Me.Visible And lw = "v" And odkryj = "" Then frm1_Activated(sender, e)
    End Sub

    Private Sub frm1_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles Me.ChangeUICues
        ' Any focus-cue change sets blokTab, and nothing in this handler clears it.
        If e.Changed = UICues.ChangeFocus Then blokTab = True
    End Sub

    Private Sub frm1_Invalidated(sender As Object, e As InvalidateEventArgs) Handles Me.Invalidated
        ' Each invalidation recomputes formularzykWczyt from the current blokTab and rektkol.
        formularzykWczyt = blokTab And rektkol
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Each tick changes opacity by 0.04. Fading out starts only from full opacity; later ticks
        ' fall to the last branch, which after about 13 steps (1 down to 0.48) clears gasnij and
        ' starts climbing back.
        If Me.Opacity = 1 And gasnij Then
            Me.Opacity -= 0.04
        ElseIf Not gasnij Then
            Me.Opacity += 0.04
            If Me.Opacity = 1 Then Timer2.Stop()
        Else
            If Me.Opacity < 0.5 Then
                gasnij = False
                Me.Opacity += 0.04
            Else
                Me.Opacity -= 0.04
            End If
        End If
    End Sub


    Private Sub frm1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' On every resize the form is pinned back to position 0,0.
        Me.Left = 0
        Me.Top = 0
        ' With lupka set, znajdzSkale runs. Otherwise the scale factors are reset to 1 before
        ' znajdzTyp runs.
        If lupka Then
            znajdzSkale()
        Else
            skalaX = 1
            skalaY = 1
            skalaF = 1
            znajdzTyp()
        End If
    End Sub

    Private Sub frm1_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Setting Keys.None leaves these menu items with no shortcut while this form is inactive.
        formFrm1 = False
        frmAstrolog.mnuSolariusz.ShortcutKeys = Keys.None
        frmAstrolog.mnuLunariusz.ShortcutKeys = Keys.None
        frmAstrolog.mnuRadix.ShortcutKeys = Keys.None
        frmAstrolog.mnuHoroskopTranzytowy.ShortcutKeys = Keys.None
        frmAstrolog.mnuSzukAspPla.ShortcutKeys = Keys.None
        frmAstrolog.mnuHorProgSek.ShortcutKeys = Keys.None
        frmAstrolog.mnuHorDyrekPry.ShortcutKeys = Keys.None
        frmAstrolog.mnuMundoskop.ShortcutKeys = Keys.None
    End Sub

End Class
