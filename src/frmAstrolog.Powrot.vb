' Implements three menu commands of the main window: going back from a sub-view, opening
' interpretations, and stepping the chart date. The Back handler tests shared state strings
' (horoskop, odkryj, bw, lw) and flags such as spb in a fixed order, and only the first match
' runs. A match either hides frm1 and the main window and opens the form for that mode, or resets
' the date fields. For a redraw, each branch sets wloz to True before calling frm1.Refresh. The
' step handler holds gFlag at 4 while it works and sets it to 1 at the end.
Imports ASTROLOG_5._0.Deklar
#Disable Warning BC42315 ' Do jednej procedury obsługi zdarzeń przekazano wiele kontrola, ale żadne z nich nie mogą zatwierdzać tego samego zdarzenia (na przykład zdarzeń MouseEnter dla niezależnych kontrolek Button1, Button2). Jeśli jeden uchwyt obsługuje zdarzenie tylko dla jednego kontrola, przekaż tylko jeden kontrola. W przeciwnym razie przekaż tylko progenitora kontrolki.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Conditions overlap, so branch order decides the result. For example, horoskop "horefemer" is
    ''' caught by the spb = 1 branch before the optimum and wieleplanet branches are tested. The
    ''' final Else only shows the menu.
    ''' </summary>
    Private Sub mnuPowrot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPowrot.Click
        If horoskop = "zacma" Or horoskop = "fazy" Or horoskop = "tranefem" Then
            zacmik = False
            blokTab = False
            lw = "f"
            ' The target screen follows from zw: "10" picks phases and any other value picks
            ' eclipses. horoskop is then overwritten with that choice.
            aw = zw
            If aw = "10" Then
                odkryj = "fazy"
            Else
                odkryj = "zacma"
            End If
            horoskop = odkryj
            ' The date restarts at day 1 of month 1 of year yp, with time zone "0".
            y = yp
            m = 1
            d = 1
            sc = "0"
            If horoskop = "fazy" Then
                menuHide()
                frm1.Hide()
                Me.Hide()
                ' When spb is 1, the data form frmDane opens instead of the mode's own form.
                If spb = 1 Then
                    wpiszPodtytuł()
                    frmDane.Show()
                Else
                    wpiszTytuł()
                    frmFazy.Show()
                End If
                Me.Show()
            ElseIf horoskop = "zacma" Then
                menuHide()
                frm1.Hide()
                Me.Hide()
                wpiszTytuł()
                wyrazOpa = "start"

                If spb = 1 Then
                    wpiszPodtytuł()
                    frmDane.Show()
                Else
                    wpiszTytuł()

                    frmZacmienia.Show()
                End If
                Me.Show()

            Else
                wloz = True
                wpiszTytuł()
                frm1.Refresh()
            End If

        ElseIf (horoskop = "horefemer" Or horoskop = "aspekty") And spb = 1 Then
            ' For ephemeris or aspect tables with spb = 1, Back returns to the data form.
            menuHide()
            frm1.Hide()
            Me.Hide()
            wpiszPodtytuł()
            frmDane.Show()
            Me.Show()

        ElseIf horoskop = "astrokar" Then
            ' odkryj is restored from odkryjold, so the tests below use the earlier sub-view.
            odkryj = odkryjold
            astrokan = "astrokar"
            menuHide()
            ' A saved bwzap of "wykres" under bw "horoskop" is moved back into bw. The strip form
            ' is then shown again, vertical or horizontal depending on orient.
            If bw = "horoskop" And bwzap = "wykres" Then
                bw = bwzap
                bwzap = ""
                lw = "v"

                If orient = False Then
                    frmAstropas.Show()
                Else
                    frmAstropasH.Show()
                End If
                wloz = True
                wpiszTytuł()
                ' In VB, And binds tighter than Or. This reads as (lupka And lupOrient) Or (Not
                ' lupka And orient And not printing), which gives 9; every other case gives 3.
                If lupka And lupOrient Or Not lupka And (orient = True And drukuj = False) Then
                    formTypOld = 9
                Else
                    formTypOld = 3
                End If
                If Not lupka Then
                    ' The Boolean turns into -1 when used as a number. So with orient on and
                    ' drukuj off the height is 940 - 280 = 660, otherwise 940. The main window is
                    ' kept 60 taller.
                    frm1.Height = 940 + 280 * (orient And Not drukuj)
                    Me.Height = frm1.Height + 60
                End If
                frm1.Refresh()


            ElseIf odkryj = "astrokan" Then
                menuForm.Hide()
                frm1.Hide()
                Me.Hide()
                frmAstrokanC.Show()
                Me.Show()
            ElseIf odkryj = "astropas" Then
                menuForm.Hide()
                frm1.Hide()
                If orient = False Then
                    frmAstropas.Close()
                Else
                    frmAstropasH.Close()
                End If
                Me.Hide()
                ' When bw starts with "wykres" or equals "horoskop", the saved birth data,
                ' coordinates and zone are put back before powmiasto and the map form.
                If Strings.Left(bw, 6) = "wykres" Or bw = "horoskop" Then
                    y = ybior
                    m = mbior
                    d = dbior
                    g = gbior
                    f = fbior
                    lm = lmpo
                    bm = bmpo
                    sc = strefazap
                    powmiasto()
                End If
                frmAstrokanM.Show()
                Me.Show()

            Else
                astrokarta()
                ' The strip stands under the map at the foot of frm1, as frm1_Activated places it
                ' (in the main window's own place it lay off the map).
                If orient = False Then
                    frmAstropas.Top = frm1.Bottom - frmAstropas.Height
                    frmAstropas.Left = frm1.Left
                    frmAstropas.Show()
                Else
                    frmAstropasH.Top = frm1.Top
                    frmAstropasH.Left = frm1.Left + frm1.Width - frmAstropasH.Width
                    frmAstropasH.Show()
                End If
                ' bw is set again to "powrót" after this If, with bwzap cleared, so every astrokar
                ' path ends with the same values.
                bw = "powrót"
                wpiszTytuł()
                wloz = True
                If lupka And lupOrient Or Not lupka And (orient = True And drukuj = False) Then
                    formTypOld = 9
                Else
                    formTypOld = 3
                End If
                If Not lupka Then
                    frm1.Height = 940 + 280 * (orient And Not drukuj)
                    Me.Height = frm1.Height + 60
                End If
                frm1.Refresh()
            End If
            mnuPowrot.Visible = False
            bw = "powrót"
            bwzap = ""
        ElseIf Strings.Left(horoskop, 7) = "szukAsp" And odkryj <> "figtra" Then
            mnuPowrot.Visible = False
            mnuPoprzedni.Visible = False
            menuForm.Hide()
            menuHarmon.Hide()
            Me.Hide()
            frm1.Hide()
            frmSzukanie.Show()
            Me.Width = 810
            Me.Height = 610


            Me.Show()

        ElseIf horoskop = "midpunktyrad" Then
            ' For midpoints only aw changes; there is no redraw here.
            aw = "1"

        ElseIf (horoskop = "horefemer" Or horoskop = "elekcja") And bw = "optimum" Then
            ' frm1 first: under Mono a child window's Hide while this window is hidden is lost.
            frm1.Hide()
            Me.Hide()
            menuForm.Hide()
            frmOptimum.Show()
            Me.Show()


        ElseIf horoskop = "horefemer" And bw = "wieleplanet" Then
            ' A multi-planet ephemeris search returns to frmSzukacz.
            Me.Hide()
            menuForm.Hide()
            frm1.Hide()

            frmSzukacz.Show()
            Me.Show()

        ElseIf horoskop = "elekcja" Or bw = "anelek" Then
            ' The optimum case was caught above, so here elekcja or bw "anelek" returns to the
            ' election form.
            frm1.Hide()
            Me.Hide()
            menuForm.Hide()
            frmElekcja.Show()
            Me.Show()

        ElseIf horoskop = "sfera" Then
            ' Leaving the sphere view restores the print, PDF, copy and image items and resets the
            ' Back caption. frmSfera is closed before frmSferyczne reopens.
            grafik = False
            wyraz = ""
            mnuPowrot.Visible = False
            imgDruk.Visible = True
            imgPDF.Visible = True
            mnuDruk.Visible = True
            mnuKopia.Visible = True
            mnuObraz.Visible = True
            mnuPowrot.Text = "Powrót"
            Me.Hide()
            frmSfera.Close()
            frmSferyczne.Show()
            wpiszTytuł()

            Me.Show()

        ElseIf lw = "x" Then
            ' Print views return to the person list or the database list, depending on odkryj.
            Me.Hide()
            frm1.Hide()
            If odkryj = "drukDanych" Then
                frmOsoby.Show()
            ElseIf odkryj = "drukSpisu" Then
                frmBazy.Show()
            End If
            Me.Show()

        ElseIf horoskop = "cykle" Then
            partra = ""
            odkryj = ""
            If cw = "1" And ld = 0 Then
                dtd = 1
                d = 1
                If ld = 1 Then ld = 0 Else ld = 1
                If cykl = 1 Then
                    ytd = ytd - 100
                    mtd = 1
                ElseIf cykl = 2 Then
                    ytd = ytd - 25
                    mtd = 1
                ElseIf cykl = 3 Then
                    ytd = ytd - 12
                    mtd = 1
                ElseIf cykl = 4 Then
                    ytd = ytd - 1
                    If ld = 1 Then mtd = 7 Else mtd = 1
                ElseIf cykl = 5 Then
                    ' For cykl 5 the month goes back one and wraps from 1 to 12 of the year
                    ' before. Positions are then computed for day 16 of that month.
                    If ld = 1 Then
                        mtd = mtd - 1
                        If mtd = 0 Then
                            mtd = 12
                            ytd = ytd - 1
                        End If
                        d = 16
                        m = mtd
                        y = ytd
                        datajul()
                        gdwa()
                        uni()
                        pozycjeDekli()
                    End If
                End If
                m = mtd
                y = ytd
                ' After verdat, wd is kept in wdp and the graph mode becomes "graf0".
                verdat()
                wdp = wd
                partra = "graf0"
            Else
                ' Here (cw = "1") counts as -1 when true, so subtracting it adds one. With cykl 4
                ' and cw "1", y = ytd - 1 + 1 = ytd; otherwise y = ytd - 1. For cykl 5, m is mtd
                ' with cw "1" and mtd - 1 otherwise, and a 0 wraps to 12.
                d = 1
                If cykl = 1 Then
                    y = ytd - 100
                    m = 1
                ElseIf cykl = 2 Then
                    y = ytd - 25
                    m = 1
                ElseIf cykl = 3 Then
                    y = ytd - 12
                    m = 1
                ElseIf cykl = 4 Then
                    y = ytd - 1 - (cw = "1")
                    m = 1
                ElseIf cykl = 5 Then
                    m = mtd - 1 - (cw = "1")
                    If m = 0 Then
                        m = 12
                        y = ytd - 1 - (cw = "1")
                    Else
                        y = ytd
                    End If
                End If
                ' The computed start is stored back as the cycle date, and the mode becomes
                ' "graflong".
                ytd = y
                mtd = m
                dtd = d
                partra = "graflong"

            End If
            wloz = True
            frm1.Refresh()
        ElseIf (horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Strings.Right(horoskop, 3) = "Tra" Or Strings.Left(horoskop, 7) = "szukAsp") And odkryj = "figtra" Then 'partner Tranzyty figtra
            ' The figtra view of transits, partner and aspect searches lowers lu by 12 and sets
            ' gFlag to 2 before the redraw.
            lu = lu - 12
            gFlag = 2
            wloz = True
            frm1.Refresh()

        ElseIf horoskop = "partnerProg" Then
            odkryj = ""
            wloz = True
            frm1.Refresh()
        ElseIf horoskop = "zegar" And odkryj = "2zegary" Then
            ' Leaving the two-clock view hides the aspect and relocation items. It clears odkryj
            ' and restores the size.
            mnuZegAsp.Visible = False
            zegasp = False
            mnuRelokacja.Visible = False
            rektkol = False
            odkryj = ""
            If lupka Then
                ' With the magnifier on, frm1 fills the window less 70 high and 20 wide. Otherwise
                ' fixed sizes of 790 by 540 inside 810 by 610 are used.
                frm1.Height = Me.Height - 70
                frm1.Width = Me.Width - 20
            Else
                frm1.Height = 540
                Me.Height = 610
                frm1.Width = 790
                Me.Width = 810
            End If
            ' The window is centred on the screen size. For example, pixX = 1280 and Width = 810
            ' give Left = 235.
            Me.Left = (pixX - Me.Width) / 2
            Me.Top = (pixY - Me.Height) / 2

            wloz = True
            frm1.Refresh()

        Else
            ' All other modes only show the menu, except elekcja and astrokar.
            If horoskop <> "elekcja" And horoskop <> "astrokar" Then menuShow()

        End If


    End Sub


    Private Sub mnuAspekty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAspekty.Click
        odkryj = "aspektyHor"
        frmHorPlan.Hide()
        ' derel picks the aspect view: 0 gives "a" and anything else gives "ea".
        If derel = 0 Then
            aw = "a"
        Else
            aw = "ea" 'W opracowaniu
        End If
        wyraz3 = ""
        wpiszTytuł()
        wloz = True
        frm1.Refresh()
    End Sub

    Private Sub mnuInterpretuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInterpretuj.Click


        ' An open star description form is closed first.
        If foremka = "GwiazdOpis" Then
            frmGwiazdOpis.Close()
        End If

        If horoskop = "persona" _
        Or horoskop = "radix" And Strings.Left(nieradixc, 7) = "Persona" Then
            odkryj = "persona"
            wloz = True
            wpiszTytuł()
            frm1.Refresh()
        ElseIf horoskop = "gwiazdy133" Then
            ' The gender from the data form (case ignored) sets the matching editor option. Any
            ' other value clears both options.
            If LCase(frmDane.txtPlec.Text) = "k" Then
                frmEdytor.optKobieta.Checked = True
            ElseIf LCase(frmDane.txtPlec.Text) = "m" Then
                frmEdytor.optMezczyzna.Checked = True
            Else
                frmEdytor.optKobieta.Checked = False
                frmEdytor.optMezczyzna.Checked = False
            End If
            frmGwiazdy133.interpretujGwiazdy()


        Else


            ' An open file number is closed and a fresh one is taken from FreeFile before the
            ' editor may open. The number is closed again and set to 0 after the choice below.
            If FileNum > 0 Then
                FileClose(FileNum)
            End If
            FileNum = FreeFile()

            ' Each chart kind opens the editor only when its own description flag (opisradix,
            ' opisporow and so on) is True. Sabian descriptions also clear the gender options.
            If (horoskop = "radix" Or odkryj = "sabiany") And opisradix = True Then
                If odkryj = "sabiany" Then
                    frmEdytor.optKobieta.Checked = False
                    frmEdytor.optMezczyzna.Checked = False
                End If
                frmEdytor.Show()

            ElseIf horoskop = "partner" And opisporow = True Then
                frmEdytor.Show()
            ElseIf (horoskop = "tranzyty" Or horoskop = "tranzOkres") And opistran = True Then
                frmEdytor.Show()
            ElseIf lw = "o" And aw = "2" And horoskop = "doradixu" And opisprog = True Then
                frmEdytor.Show()
            ElseIf horoskop = "progrOkresSek" And opisprog = True Then
                frmEdytor.Show()
            ElseIf Strings.Left(horoskop, 7) = "kontakt" And opiskon = True Then
                frmEdytor.Show()
            ElseIf (horoskop = "doradixu" And odkryj = "solariusz" _
                        Or horoskop = "solariusz" _
                        Or horoskop = "radix" And Strings.Left(nieradixc, 9) = "Solariusz") And opissolar = True Then
                frmEdytor.Show()
            End If


            If FileNum > 0 Then
                FileClose(FileNum)
                FileNum = 0
            End If
        End If


    End Sub

    Private Sub mnuKrok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKrok.Click
        ' gFlag stays 4 for the whole step and returns to 1 at the end.
        gFlag = 4
        wloz = True

        ' Only the map strip with bw starting "wykres" steps here. Every other view uses
        ' ZrobKrok(graph).
        If horoskop = "astrokar" And odkryj = "astropas" And Strings.Left(bw, 6) = "wykres" Then
            ' The step comes from the menu caption. An unknown caption is reset to one day
            ' forward. badd and badm run after d or m changes.
            If mnuKrok.Text = "Krok: 1 dzień" Then
                d = d + 1
                badd()
                bw = "wykres"
                kroksfe = 1
                jednsfe = "d"
                jedsfe = "dzień"
            ElseIf mnuKrok.Text = "Krok: -1 dzień" Then
                d = d - 1
                badd()
                bw = "wykres"
                kroksfe = -1
                jednsfe = "d"
                jedsfe = "dzień"
            ElseIf mnuKrok.Text = "Krok: 1 mies." Then
                ' With astrowyraz "X", monthly steps go to day 1 and switch bw to "wykresmies".
                ' Otherwise the day is kept, and both badd and badm run.
                If astrowyraz = "X" Then
                    d = 1
                    m = m + 1
                    badm()
                    bw = "wykresmies"
                Else
                    m = m + 1
                    badd()
                    badm()
                End If
                kroksfe = 1
                jednsfe = "m"
                jedsfe = "mies."
            ElseIf mnuKrok.Text = "Krok: -1 mies." Then
                If astrowyraz = "X" Then
                    d = 1
                    m = m - 1
                    badm()
                    bw = "wykresmies"
                Else
                    m = m - 1
                    badd()
                    badm()
                End If
                kroksfe = -1
                jednsfe = "m"
                jedsfe = "mies."
            Else
                mnuKrok.Text = "Krok: 1 dzień"
                d = d + 1
                badd()
                bw = "wykres"
                kroksfe = 1
                jednsfe = "d"
                jedsfe = "dzień"
            End If

            ' The map redraws with the new date, since wloz was set to True above.
            frm1.Refresh()

        Else

            ZrobKrok(graph)
        End If

        gFlag = 1
    End Sub

End Class
