' Sets which menu items, captions and icons on frmAstrolog are visible for the current view, using
' shared module state: the view kind in horoskop, the open sub-view in odkryj, and flags such as
' lw, aw, bw, dyn, spb and gFlag. przyciski first hides the interpretation and relocation items
' and restores their full captions. It then runs one long If/ElseIf chain in which only the first
' matching case changes items, and ends with a common tail driven mostly by horoskop. Cases that
' leave through Exit Sub skip that tail, and any item no case touches keeps its earlier
' visibility. Besides the menus, it can also change lszu, blokInterpret, lw and aw.
Partial Module Proced
    Sub przyciski()
        frmAstrolog.menuForm.Visible = True
        ' Both captions are reset on every call because the solariusz case shortens them to
        ' "Interpret." and "Relok." when both items show at once, and the short text would
        ' otherwise stay for later views.
        frmAstrolog.mnuInterpretuj.Text = "Interpretacje"
        frmAstrolog.mnuInterpretuj.Visible = False
        frmAstrolog.mnuRelokacja.Text = "Relokacja"
        frmAstrolog.mnuRelokacja.Visible = False
        ' This case covers a radix view whose nieradixc label is not plain "Radix". Here menuHide
        ' runs first and only a chosen set of items is turned back on. The case ends with Exit
        ' Sub, so the common tail at the end never runs for it.
        If horoskop = "radix" And nieradixc <> "Radix" Then
            menuHide()
            frmAstrolog.mnuNowy.Visible = True
            frmAstrolog.mnuMenu.Visible = True
            frmAstrolog.mnuFigury.Visible = True
            ' Labels that start with "Węzły" hide the dispositor and degree items. Every other
            ' label that is not "Radix" keeps them visible.
            frmAstrolog.mnuDyspozytorzy.Visible = Left(nieradixc, 5) <> "Węzły"
            frmAstrolog.mnuStopnie.Visible = Left(nieradixc, 5) <> "Węzły"
            ' Only "Persona …" labels offer interpretation, and only those labels set lszu below.
            frmAstrolog.mnuInterpretuj.Visible = Left(nieradixc, 7) = "Persona"
            If Left(nieradixc, 7) = "Persona" Then
                ' Right(nieradixc, Len - 8) drops the first eight characters, which are "Persona"
                ' plus one separator. For example, "Persona Mars" has 12 characters, so Right(…,
                ' 4) gives "Mars" and lszu becomes 5. A name outside this list leaves lszu
                ' unchanged.
                If Right(nieradixc, Len(nieradixc) - 8) = "Księżyc" Then
                    lszu = 2
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Merkury" Then
                    lszu = 3
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Wenus" Then
                    lszu = 4
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Mars" Then
                    lszu = 5
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Jowisz" Then
                    lszu = 7
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Saturn" Then
                    lszu = 8
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Uran" Then
                    lszu = 9
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Neptun" Then
                    lszu = 10
                ElseIf Right(nieradixc, Len(nieradixc) - 8) = "Pluton" Then
                    lszu = 11
                End If
            End If
            ' The Horoskop item, which returns to the chart, shows only while some sub-view is
            ' open, meaning odkryj is not empty.
            frmAstrolog.mnuHoroskop.Visible = odkryj <> ""
            Exit Sub
        ElseIf horoskop = "astrokar" And (bw = "krok" Or dyn = 1) Then
            frmAstrolog.mnuCiagly.Text = "Zatrzymaj"
            frmAstrolog.mnuCiagly.Visible = True
            Exit Sub
        ElseIf lw = "z" And rektzeg = True And odkryj = "2zegary" Then
            menuShow()
            Exit Sub
        ElseIf horoskop = "radix" Then
            ' Kontynuacja needs three things at once: a chart with houses (bezdom = "n"), the
            ' dispositor view open, and gFlag = 1. The same test is repeated in several cases
            ' below.
            frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
            ' This value is computed again a few lines down, where aw <> "e" is also required, so
            ' that later assignment is the one that takes effect.
            frmAstrolog.mnuRelokacja.Visible = Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon")
            frmAstrolog.mnuHoroskop.Visible = odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon" Or aw = "e"
            frmAstrolog.mnuDyspozytorzy.Visible = aw <> "e" And odkryj <> "dyspozytorzy"
            frmAstrolog.mnuFigury.Visible = aw <> "e" And odkryj <> "figury"
            ' Rectification is also hidden for the house systems named in sd that are "Bez domów",
            ' "Równe od MC" or "Całoznakowe", and whenever one of the sub-views dyspozytorzy,
            ' figury, sabiany or stopLeon is open.
            frmAstrolog.mnuRektyfikacja.Visible = aw <> "l" And aw <> "e" And Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon" Or sd = "Bez domów" Or sd = "Równe od MC" Or sd = "Całoznakowe")
            frmAstrolog.mnuRelokacja.Visible = aw <> "e" And Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon")
            frmAstrolog.mnuDerywacja.Visible = bezdom = "n" And aw <> "l" And Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon")
            ' In VB, And binds tighter than Or. So this reads as (opisradix And aw <> "e" And no
            ' sub-view) Or (opissabian And the sabiany view is open). The sabian branch can
            ' therefore show the item even when aw = "e".
            frmAstrolog.mnuInterpretuj.Visible = opisradix And aw <> "e" And Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon") Or opissabian And odkryj = "sabiany"
            frmAstrolog.mnuFigury.Visible = aw <> "e" And odkryj <> "figury"
            frmAstrolog.mnuStopnie.Visible = bezdom = "n" And aw <> "e" And odkryj <> "sabiany" And odkryj <> "stopLeon"
            ' The Doradixu item is shown only when aw = "l" and derel = 1.
            frmAstrolog.mnuDoradixu.Visible = aw = "l" And derel = 1
        ElseIf horoskop = "partner" Then
            ' blokInterpret becomes True when either person's label (osobaA1 or osobaB1) starts
            ' with a derived-chart prefix, such as an aspect, ingress, phase, eclipse, return,
            ' progression, persona or node chart, or when either nieradix flag is not "Radix".
            ' Person A is checked first, and person B only when A passes.
            If Left(osobaA1, 6) = "Aspekt" Or Left(osobaA1, 6) = "Ingres" Or Left(osobaA1, 4) = "Faza" Or Left(osobaA1, 9) = "Zaćmienie" Or Left(osobaA1, 9) = "Solariusz" Or Left(osobaA1, 9) = "Lunariusz" Or Left(osobaA1, 12) = "Planetariusz" Or Left(osobaA1, 9) = "Progresje" Or Left(osobaA1, 7) = "Persona" Or Left(osobaA1, 5) = "Węzły" Or nieradixA <> "Radix" Then
                blokInterpret = True
            ElseIf Left(osobaB1, 6) = "Aspekt" Or Left(osobaB1, 6) = "Ingres" Or Left(osobaB1, 4) = "Faza" Or Left(osobaB1, 9) = "Zaćmienie" Or Left(osobaB1, 9) = "Solariusz" Or Left(osobaB1, 9) = "Lunariusz" Or Left(osobaB1, 12) = "Planetariusz" Or Left(osobaB1, 9) = "Progresje" Or Left(osobaB1, 7) = "Persona" Or Left(osobaB1, 5) = "Węzły" Or nieradixB <> "Radix" Then
                blokInterpret = True
            Else
                blokInterpret = False
            End If
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury" And odkryj <> "figtra"
            frmAstrolog.mnuHoroskop.Visible = odkryj = "figury" Or odkryj = "figtra"
            ' Synastry interpretation needs both charts to be plain radix, the opisporow flag, no
            ' block from above, and neither figure view open.
            frmAstrolog.mnuInterpretuj.Visible = nieradixA = "Radix" And nieradixB = "Radix" And opisporow And Not blokInterpret _
            And Not (odkryj = "figury") And Not odkryj = "figtra"
        ElseIf (lw = "k" And horoskop <> "kontaktzegar") Or horoskop = "wektor" Or horoskop = "węzły księżycowe" Or (lw = "t" And Left(horoskop, 7) = "kontakt") Then
            If Left(osobaA1, 6) = "Aspekt" Or Left(osobaA1, 6) = "Ingres" Or Left(osobaA1, 4) = "Faza" Or Left(osobaA1, 9) = "Zaćmienie" Or Left(osobaA1, 9) = "Solariusz" Or Left(osobaA1, 9) = "Lunariusz" Or Left(osobaA1, 12) = "Planetariusz" Or Left(osobaA1, 9) = "Progresje" Or Left(osobaA1, 7) = "Persona" Or Left(osobaA1, 5) = "Węzły" Or nieradixA <> "Radix" Then
                blokInterpret = True
            ElseIf Left(osobaB1, 6) = "Aspekt" Or Left(osobaB1, 6) = "Ingres" Or Left(osobaB1, 4) = "Faza" Or Left(osobaB1, 9) = "Zaćmienie" Or Left(osobaB1, 9) = "Solariusz" Or Left(osobaB1, 9) = "Lunariusz" Or Left(osobaB1, 12) = "Planetariusz" Or Left(osobaB1, 9) = "Progresje" Or Left(osobaB1, 7) = "Persona" Or Left(osobaB1, 5) = "Węzły" Or nieradixB <> "Radix" Then
                blokInterpret = True
            Else
                blokInterpret = False
            End If
            ' Interpretation is also ruled out for vector, contact-clock and lunar-node views, and
            ' for any horoskop ending in "Tra".
            frmAstrolog.mnuInterpretuj.Visible = nieradixA = "Radix" And nieradixB = "Radix" And opiskon And Not blokInterpret _
            And horoskop <> "wektor" And horoskop <> "kontaktzegar" And Right(horoskop, 3) <> "Tra" And horoskop <> "węzły księżycowe"
            frmAstrolog.mnuHoroskop.Visible = odkryj = "figury" Or odkryj = "figtra"
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury" And odkryj <> "figtra"
            ' lw is rewritten here, so on the next call a "kontakt…Tra" view matches the first
            ' alternative of this case's condition instead of the lw = "t" one.
            If lw = "t" And Left(horoskop, 7) = "kontakt" And Right(horoskop, 3) = "Tra" Then
                lw = "k" 'przełączenie na zegary czasu
            End If
        ElseIf lw = "#" Or lw = "n" Then
            ' When horoskop is "doradixu", the figure item is hidden, and the Horoskop item two
            ' lines down is shown.
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury" And horoskop <> "doradixu"
            frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
            frmAstrolog.mnuStopnie.Visible = odkryj <> "sabiany" And odkryj <> "stopLeon"
            ' The Doradixu item is offered only for "poczęcie" when spb <> 1 and no sub-view is
            ' open.
            frmAstrolog.mnuDoradixu.Visible = horoskop = "poczęcie" And spb <> 1 And odkryj <> "figury" And odkryj <> "sabiany" And odkryj <> "stopLeon" And odkryj <> "dyspozytorzy"
            frmAstrolog.mnuHoroskop.Visible = horoskop = "doradixu" Or odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon"
            frmAstrolog.mnuKontynuacja.Visible = odkryj = "dyspozytorzy" And gFlag = 1
        ElseIf horoskop = "projekt" Then
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury"
            frmAstrolog.mnuHoroskop.Visible = odkryj = "figury"
        ElseIf lw = "h" Then
            ' hw selects one of three sub-modes (0, 1 and 2) of this case. Any other hw value
            ' changes nothing here.
            If hw = "1" Then
                frmAstrolog.mnuDoradixu.Visible = horoskop = "harmon"
                frmAstrolog.mnuHoroskop.Visible = horoskop = "doradixu"
            ElseIf hw = "2" Then
                frmAstrolog.mnuMidpunktySort.Visible = True
                ' The circles item is hidden only on the plain "harmon" view with the "kółka" view
                ' already open. Derived harmon views always show it.
                frmAstrolog.mnuMidpunktyKolka.Visible = horoskop <> "harmon" Or odkryj <> "kółka"
                frmAstrolog.mnuKontynuacja.Visible = horoskop <> "harmon"
                frmAstrolog.mnuKontynuacja.Text = "Zamiana"
                ' Step and change items appear only for the transit and direction variants of the
                ' harmon view. Left(…, 9) matches any horoskop that starts with "harmondyr".
                If horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
                    frmAstrolog.mnuKrok.Visible = True
                    frmAstrolog.mnuZmiana.Visible = True
                End If
            ElseIf hw = "0" And Left(horoskop, 6) = "harmon" Then
                ' Kontynuacja is shown only in the diagram sub-view and only while konty = 0.
                frmAstrolog.mnuKontynuacja.Visible = odkryj = "diagram" And konty = 0
            End If
        ElseIf horoskop = "horefemer" Then
            ' While dyn is not 0, the static items keep their earlier state and only the
            ' continuous item below is updated.
            If dyn = 0 Then
                frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
                frmAstrolog.mnuFigury.Visible = odkryj <> "figury"
                frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
                frmAstrolog.mnuStopnie.Visible = odkryj <> "sabiany" And odkryj <> "stopLeon"
                frmAstrolog.mnuHoroskop.Visible = odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon"
                frmAstrolog.mnuKrok.Visible = Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon") And bw <> "optimum"
                frmAstrolog.mnuZmiana.Visible = Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon") And bw <> "optimum"
                ' The return item needs spb = 1, and it is hidden in the figuryEfem view.
                frmAstrolog.mnuPowrot.Visible = spb = 1 And odkryj <> "figuryEfem"
            End If
            frmAstrolog.mnuCiagly.Visible = Not (odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon") And bw <> "optimum"
            ' While continuous mode is running, the sub leaves before the common tail. The tail
            ' would otherwise hide Nowy and Menu.
            If frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then Exit Sub
        ElseIf horoskop = "horarna" Then
            ' Horoskop is shown when aw ends in "e" and dom is greater than 1.
            frmAstrolog.mnuHoroskop.Visible = Right(aw, 1) = "e" And dom > 1
            ' These items depend on whether frmDerywacje and frmHorPlan are already open, so
            ' choosing aspects is blocked while either form is showing.
            frmAstrolog.mnuDerywacja.Visible = Not frmDerywacje.Visible
            frmAstrolog.mnuAspekty.Visible = True
            frmAstrolog.mnuWyborAspektow.Visible = Not frmHorPlan.Visible And Not frmDerywacje.Visible
            frmAstrolog.mnuWyborAspektow.Enabled = True
        ElseIf horoskop = "tranzyty" Or Left(horoskop, 5) = "progr" And Val(aw) < 4 Or Left(horoskop, 5) = "dyrek" Then
            If dyn = 0 Then
                ' Step controls are offered only on the bare chart (odkryj empty) and only for
                ' non-periodic runs (okresowe = "n").
                frmAstrolog.mnuKrok.Visible = odkryj = "" And okresowe = "n"
                frmAstrolog.mnuZmiana.Visible = odkryj = "" And okresowe = "n"
                frmAstrolog.mnuStopnie.Visible = okresowe = "n" And (odkryj = "" Or odkryj = "figury" Or odkryj = "figtra" Or odkryj = "dyspozytorzy")
                frmAstrolog.mnuWektor.Visible = horoskop = "dyrekPry"
                ' Direction views and "progrPry" never get the figure item.
                frmAstrolog.mnuFigury.Visible = okresowe = "n" And Not (Left(horoskop, 5) = "dyrek" Or horoskop = "progrPry") And odkryj <> "figury" And odkryj <> "figtra"
                frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy" And okresowe = "n" And (horoskop = "progrSek" Or horoskop = "progrTer")
                frmAstrolog.mnuHoroskop.Visible = okresowe = "n" And (odkryj = "figury" Or odkryj = "figtra" Or odkryj = "sabiany" Or odkryj = "stopLeon" Or odkryj = "dyspozytorzy")
                If horoskop = "tranzyty" Then
                    ' This is a single-chart version of the block test. It checks only osobaA1 and
                    ' nieradixc, and it also blocks interpretation while the figury view is open.
                    If Left(osobaA1, 6) = "Aspekt" Or Left(osobaA1, 6) = "Ingres" Or Left(osobaA1, 4) = "Faza" _
                        Or Left(osobaA1, 9) = "Zaćmienie" Or Left(osobaA1, 9) = "Solariusz" Or Left(osobaA1, 9) = "Progresje" _
                        Or Left(osobaA1, 7) = "Persona" Or nieradixc <> "Radix" Then
                        blokInterpret = True
                    ElseIf odkryj = "figury" Then
                        blokInterpret = True
                    Else
                        blokInterpret = False
                    End If
                    frmAstrolog.mnuWyborPlanet.Visible = odkryj = ""
                    ' By precedence this reads (opistran And radix And not blocked And bare or
                    ' figure view) Or (opissabian And the sabiany view is open).
                    frmAstrolog.mnuInterpretuj.Visible = opistran And nieradixA = "Radix" And Not blokInterpret And (odkryj = "" Or odkryj = "figury" Or odkryj = "figtra") _
                        Or opissabian And odkryj = "sabiany"
                Else
                    ' The midpoint tables (progrMid, dyrekMid: frmMidpunkty) are to the radix already.
                    frmAstrolog.mnuDoradixu.Visible = spb <> 1 And okresowe = "n" And odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany" And odkryj <> "stopLeon" And odkryj <> "figtra" And Right(horoskop, 3) <> "Mid"
                    ' Kontynuacja has a second route: rw = 2 on the periodic transit, progression
                    ' or direction tables.
                    frmAstrolog.mnuKontynuacja.Visible = (bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1) Or (rw = 2 And (horoskop = "tranzOkresDyr" Or Left(horoskop, 10) = "progrOkres" Or Left(horoskop, 10) = "dyrekOkres"))
                End If
            End If
            frmAstrolog.mnuCiagly.Visible = okresowe = "n" And (odkryj = "" Or odkryj = "ciagly")
            ' As in the horefemer case, a running continuous mode skips the tail.
            If frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then Exit Sub
        ElseIf Right(horoskop, 5) = "zegar" Or horoskop = "kontaktzegar" Then
            frmAstrolog.mnuZmianaMiasta.Visible = True
            frmAstrolog.mnuZegAsp.Visible = True
            frmAstrolog.mnuCzas.Visible = True
            frmAstrolog.mnuInterpretuj.Visible = False
            ' Of these views, only "zegar" itself offers relocation. Interpretation is always off
            ' here.
            frmAstrolog.mnuRelokacja.Visible = horoskop = "zegar"
        ElseIf horoskop = "jonas" Then 'fazy księżycowe
            frmAstrolog.mnuNastepny.Visible = True
            frmAstrolog.mnuPoprzedni.Visible = True
        ElseIf Left(horoskop, 7) = "szukAsp" Or lw = "f" And (aw = "4" And horoskop <> "krysztaly" And horoskop <> "persona" And horoskop <> "nakshatry" And horoskop <> "Leondomy" And horoskop <> "wieleplanet" Or aw = "5" And horoskop <> "krysztalyIng") And horoskop <> "nakshatry" Or horoskop = "aspekty" Or horoskop = "ingresy" Then
            frmAstrolog.mnuNastepny.Visible = odkryj <> "figury" And odkryj <> "figtra" And odkryj <> "dyspozytorzy" And odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuPoprzedni.Visible = odkryj <> "figury" And odkryj <> "figtra" And odkryj <> "dyspozytorzy" And odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
            frmAstrolog.mnuStopnie.Visible = odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury" And odkryj <> "figtra"
            frmAstrolog.mnuDyspozytorzy.Visible = lw = "f" And odkryj <> "dyspozytorzy"
            frmAstrolog.mnuHoroskop.Visible = odkryj = "figury" Or odkryj = "figtra" Or odkryj = "sabiany" Or odkryj = "stopLeon" Or odkryj = "dyspozytorzy"
            frmAstrolog.mnuInnyAspekt.Visible = True
            ' This reads "ingresy" Or (lw = "f" And aw = "5"). Both are ingress searches, so the
            ' item gets the ingress caption.
            If horoskop = "ingresy" Or lw = "f" And aw = "5" Then
                frmAstrolog.mnuInnyAspekt.Text = "Inny Ingres"
            Else
                frmAstrolog.mnuInnyAspekt.Text = "Inny Aspekt"
            End If
            frmAstrolog.mnuPowrot.Visible = spb = 1 And horoskop = "aspekty"
            ' When lw = "f" interpretation is always off. Otherwise the same transit/sabian rule
            ' as above applies.
            frmAstrolog.mnuInterpretuj.Visible = lw <> "f" And (opistran And (odkryj = "" Or odkryj = "figury" Or odkryj = "figtra") Or opissabian And odkryj = "sabiany")
        ElseIf horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "planetariusz" Then
            ' This block test checks only osobaA1 and nieradixc, and it uses a shorter prefix list
            ' than the two-person cases.
            If Left(osobaA1, 6) = "Aspekt" Or Left(osobaA1, 6) = "Ingres" Or Left(osobaA1, 4) = "Faza" Or Left(osobaA1, 9) = "Zaćmienie" _
                Or Left(osobaA1, 9) = "Solariusz" Or Left(osobaA1, 9) = "Progresje" Or Left(osobaA1, 7) = "Persona" Or nieradixc <> "Radix" Then
                blokInterpret = True
            Else
                blokInterpret = False
            End If
            frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
            frmAstrolog.mnuStopnie.Visible = odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury"
            frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
            frmAstrolog.mnuNastepny.Visible = odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuPoprzedni.Visible = odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuDoradixu.Visible = spb <> 1 And odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany" And odkryj <> "stopLeon"
            frmAstrolog.mnuHoroskop.Visible = odkryj = "figury" Or odkryj = "dyspozytorzy" Or odkryj = "sabiany" Or odkryj = "stopLeon"
            ' VB's string = treats Nothing and "" as equal, so this holds whenever no sub-view is
            ' open.
            frmAstrolog.mnuRelokacja.Visible = horoskop = "solariusz" And odkryj = vbNullString
            frmAstrolog.mnuInterpretuj.Visible = horoskop = "solariusz" And Not blokInterpret And opissolar And (odkryj = "" Or odkryj = "sabiany" Or odkryj = "stopLeon")
            ' With both items showing, the captions are shortened, presumably so they fit side by
            ' side. The top of the sub restores them on the next call.
            If frmAstrolog.mnuRelokacja.Visible And frmAstrolog.mnuInterpretuj.Visible Then
                frmAstrolog.mnuInterpretuj.Text = "Interpret."
                frmAstrolog.mnuRelokacja.Text = "Relok."
            End If
            ' The common tail sets this item again under a wider condition, and that later value
            ' is the one kept.
            frmAstrolog.mnuZestaw6.Visible = horoskop = "solariusz" And Not lupka
        ElseIf horoskop = "doradixu" Then
            If lw = "t" Then
                ' If the previous sub-view was the persona view, aw is forced to "4" instead of
                ' showing next/previous. This changes shared state, not only the menus.
                If odkryjold <> "persona" Then
                    frmAstrolog.mnuNastepny.Visible = True
                    frmAstrolog.mnuPoprzedni.Visible = True
                Else
                    aw = "4"
                End If
                frmAstrolog.mnuHoroskop.Visible = True
            ElseIf lw = "r" And aw = "l" Then
                frmAstrolog.mnuHoroskop.Visible = True
                frmAstrolog.mnuMenu.Visible = True
                frmAstrolog.imgLupa.Visible = True
                Exit Sub
            ElseIf dyn = 0 Then
                frmAstrolog.mnuKrok.Visible = True
                frmAstrolog.mnuZmiana.Visible = True
                frmAstrolog.mnuHoroskop.Visible = True
                If lw = "o" Then
                    frmAstrolog.mnuWyborPlanet.Visible = True
                ElseIf lw = "j" Then
                    frmAstrolog.mnuWyborPlanet.Visible = True
                    frmAstrolog.mnuWektor.Visible = horoskop = "dyrekPry"
                End If
            End If
            ' The continuous item shows only while bewu is empty.
            frmAstrolog.mnuCiagly.Visible = bewu = ""
            If frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then Exit Sub
        ElseIf horoskop = "sfera" Then
            If Not grafik Then
                frmAstrolog.mnuCiagly.Visible = True
                ' The caption "Krok ciągły" means continuous mode is idle. Step, change and orbit
                ' controls appear only then, not while it reads "Zatrzymaj".
                If frmAstrolog.mnuCiagly.Text = "Krok ciągły" Then
                    frmAstrolog.mnuKrok.Visible = True
                    frmAstrolog.mnuZmiana.Visible = True
                    frmAstrolog.mnuOrbity.Visible = True
                End If
            End If
        ElseIf lw = "e" Then 'efemerydy
            If dyn = 0 Then
                frmAstrolog.mnuKrok.Visible = True
                frmAstrolog.mnuZmiana.Visible = True
            End If
            frmAstrolog.mnuCiagly.Visible = True
            If frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then Exit Sub
        ElseIf horoskop = "persona" Then
            frmAstrolog.mnuDoradixu.Visible = odkryj = "" And spb = 0
            ' The degree, figure and dispositor items, and interpretation below, require typ = 1
            ' and the bare view.
            frmAstrolog.mnuStopnie.Visible = typ = 1 And odkryj = ""
            frmAstrolog.mnuFigury.Visible = typ = 1 And odkryj = ""
            frmAstrolog.mnuDyspozytorzy.Visible = typ = 1 And odkryj = ""
            frmAstrolog.mnuHoroskop.Visible = odkryj <> ""
            frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And typ = 1 And odkryj = "dyspozytorzy" And gFlag = 1
            frmAstrolog.mnuInterpretuj.Visible = bezdom = "n" And typ = 1 And odkryj = ""
        ElseIf lw = "f" And aw = "1" Then 'efem1
            ' With grafik set, only Kontynuacja is offered. Without it, next and previous are
            ' offered.
            If Not grafik Then
                frmAstrolog.mnuNastepny.Visible = True
                frmAstrolog.mnuPoprzedni.Visible = True
            Else
                frmAstrolog.mnuKontynuacja.Visible = True
            End If
        ElseIf lw = "f" And aw = "2" Then
            ' Only the dynamic variants get continuous stepping. The others get Kontynuacja when
            ' grafik is set or rw = 2.
            If horoskop = "efemedyn" Or horoskop = "aspefedyn" Then
                frmAstrolog.mnuCiagly.Visible = True
                If frmAstrolog.mnuCiagly.Text = "Krok ciągły" Then
                    frmAstrolog.mnuKrok.Visible = True
                    frmAstrolog.mnuZmiana.Visible = True
                End If
            Else
                frmAstrolog.mnuKontynuacja.Visible = grafik Or rw = 2
            End If
        ElseIf horoskop = "fazy" Or horoskop = "zacma" Then
            ' odkryj equal to horoskop means the phase or eclipse table itself is open.
            If odkryj = horoskop Then
                frmAstrolog.mnuHoroskop.Visible = True
                frmAstrolog.mnuKontynuacja.Visible = True
            ElseIf odkryj = "" Then 'pokazuje menu 'Faza' / 'Zaćmienie' zamiast menu startowego
                frmAstrolog.mnuHoroskop.Visible = nieradix = "Tranzyty"
                ' The return-to-radix and chart detail items are offered when nieradix is not
                ' "Tranzyty". When it is "Tranzyty", the Horoskop item is shown instead.
                frmAstrolog.mnuDoradixu.Visible = nieradix <> "Tranzyty" And spb <> 1
                frmAstrolog.mnuStopnie.Visible = nieradix <> "Tranzyty"
                frmAstrolog.mnuFigury.Visible = nieradix <> "Tranzyty"
                frmAstrolog.mnuDyspozytorzy.Visible = lw = "f"
                ' The same item reads "Powrót" when spb = 1 and "Tabela" otherwise.
                If spb = 1 Then
                    frmAstrolog.mnuPowrot.Text = "Powrót"
                Else
                    frmAstrolog.mnuPowrot.Text = "Tabela"
                End If
                frmAstrolog.mnuPowrot.Visible = True
                ' lfazy is a 1-based position among lpzac entries. For example, with lfazy = 1 and
                ' lpzac = 5 only "next" shows, and with lfazy = 5 only "previous" shows.
                frmAstrolog.mnuNastepny.Visible = lfazy < lpzac
                frmAstrolog.mnuPoprzedni.Visible = lfazy > 1
            Else
                frmAstrolog.mnuHoroskop.Visible = odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon"
                frmAstrolog.mnuStopnie.Visible = odkryj <> "sabiany" And odkryj <> "stopLeon"
                frmAstrolog.mnuFigury.Visible = odkryj <> "figury"
                frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
                frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
                frmAstrolog.mnuInterpretuj.Visible = opissabian And odkryj = "sabiany"
            End If
        ElseIf horoskop = "tranefem" And (odkryj = "fazy" Or odkryj = "zacma") Then
            frmAstrolog.mnuHoroskop.Visible = True
            frmAstrolog.mnuNastepny.Visible = lfazy < lpzac
            frmAstrolog.mnuPoprzedni.Visible = lfazy > 1
            frmAstrolog.mnuPowrot.Text = "Tabela"
            frmAstrolog.mnuPowrot.Visible = True
        ElseIf lw = "r" And horoskop = "astrokar" Then
            frmAstrolog.mnuStopnie.Visible = True
            frmAstrolog.mnuFigury.Visible = True
            ' Two lines down this item is assigned again, so it ends up hidden while the
            ' dispositor view is open.
            frmAstrolog.mnuDyspozytorzy.Visible = True
            frmAstrolog.mnuPowrot.Visible = True
            frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
            frmAstrolog.mnuKontynuacja.Visible = odkryj = "dyspozytorzy" And gFlag = 1
            frmAstrolog.mnuInterpretuj.Visible = False
            frmAstrolog.mnuHoroskop.Visible = odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon"
        ElseIf lw = "v" Then
            frmAstrolog.mnuMapKol.Visible = True
            frmAstrolog.mnuMapy.Visible = True
            frmAstrolog.mnuKrok.Visible = True
            frmAstrolog.mnuZmiana.Visible = True
            frmAstrolog.mnuCzas.Visible = True
            frmAstrolog.mnuCzas.Text = vbNullString
            ' This case applies when lw = "v". When bw is neither "horoskop" nor a "wykres…"
            ' value, continuous mode is offered only for "astrokar" or an empty bw. For a
            ' "wykres…" bw with the astropas view, it is hidden.
            If bw <> "horoskop" And Left(bw, 6) <> "wykres" Then
                If bw = "astrokar" Or bw = "" Then frmAstrolog.mnuCiagly.Visible = True
            ElseIf Left(bw, 6) = "wykres" And odkryj = "astropas" Then
                frmAstrolog.mnuCiagly.Visible = False
            End If
            frmAstrolog.mnuPowrot.Text = "Powrót"
            ' Return is offered only when bw is "horoskop" or a "wykres…" value. Analysis is
            ' offered only when bw is not a "wykres…" value and the astropas view is not open.
            frmAstrolog.mnuPowrot.Visible = Left(bw, 6) = "wykres" Or bw = "horoskop"
            frmAstrolog.mnuAnaliza.Visible = Left(bw, 6) <> "wykres" And odkryj <> "astropas"
        ElseIf (lw = "x" And Mid(odkryj, 1, 4) = "druk") Or (horoskop = "elekcja" And bw = "optimum") Or (horoskop = "horefemer" And (bw = "wieleplanet" Or bw = "optimum")) Then
            frmAstrolog.mnuPowrot.Text = "Powrót"
            frmAstrolog.mnuPowrot.Visible = True
        ElseIf (horoskop = "pusty" And bw = "jałowy") Or bw = "Leonowe" Or (horoskop = "nakshatry") Or horoskop = "agnihotra" Or horoskop = "horyzont" Or horoskop = "tattwy" Then
            frmAstrolog.mnuKontynuacja.Visible = True
        ElseIf (horoskop = "pusty" And bw = "anelek") Then
            frmAstrolog.mnuPowrot.Text = "Powrót"
            frmAstrolog.mnuPowrot.Visible = True
        ElseIf horoskop = "biorytmy" Or horoskop = "biodynamika" Or horoskop = "cykle" Then
            frmAstrolog.mnuKontynuacja.Visible = True
            If horoskop = "cykle" Then frmAstrolog.mnuPowrot.Visible = True
        ElseIf horoskop = "figuryTranzyt" Or horoskop = "figuryEfem" Then
            frmAstrolog.mnuCzas.Visible = True
            frmAstrolog.mnuInfo.Visible = True
            Exit Sub
        ElseIf rw = 2 And (horoskop = "tranzOkres" Or horoskop = "aspektyEfemTab" Or horoskop = "planetoidyOkres" Or horoskop = "arabskieOkres" Or horoskop = "midpunktyTra" Or horoskop = "tranzOkresDyr") _
            Or Left(horoskop, 6) = "profek" Then
            frmAstrolog.mnuKontynuacja.Visible = True
        ElseIf horoskop = "elekcja" Then
            frmAstrolog.mnuPowrot.Visible = True
        ElseIf Left(horoskop, 11) = "okresharmon" Then
            menuShow()
        ElseIf horoskop = "horefemer" And bw = "optimum" Then
            frmAstrolog.mnuPowrot.Visible = True
        ElseIf horoskop = "partnerProg" Then
            ' Doradixu and Powrót swap: when the "doradixu" view is open, only Powrót is offered.
            frmAstrolog.mnuKrok.Visible = True
            frmAstrolog.mnuZmiana.Visible = True
            frmAstrolog.mnuDoradixu.Visible = (odkryj <> "doradixu")
            frmAstrolog.mnuPowrot.Visible = (odkryj = "doradixu")
        End If
        ' Left(…, 7) matches both "partner" and "partnerProg", so either view offers swapping the
        ' two people.
        frmAstrolog.mnuZamienOsoby.Visible = Left(horoskop, 7) = "partner"
        ' By precedence the sfera part reads (horoskop = "sfera" And grafik = True). Nowy is
        ' hidden for lw "z" or "x", the elekcja view, a running continuous mode, and any figury…
        ' view.
        frmAstrolog.mnuNowy.Visible = Not (lw = "z" Or lw = "x" Or LCase(odkryj) = "elekcja" Or horoskop = "sfera" And grafik = True Or frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Or Left(horoskop, 6) = "figury")
        frmAstrolog.mnuMenu.Visible = Not (frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Or Left(horoskop, 6) = "figury")
        ' The magnifier needs typ = 1, tabele = 0, none of the listed lw codes or kinds, and no
        ' sub-view open, or else an elekcja view. It is also forced on by lw "3" or "p", profekcja
        ' kinds, antiscia, the horefemer optimum with no sub-view open, tmundoskop, doradixu and
        ' tranzegar.
        frmAstrolog.imgLupa.Visible = ((typ = 1 And tabele = 0) And (lw <> "v" And lw <> "@" And lw <> "m" And lw <> "e" And lw <> "h" And horoskop <> "wedyjska" And horoskop <> "krysztaly" And Left(horoskop, 6) <> "figury" And horoskop <> "wieleplanet" And horoskop <> "biorezonans") And odkryj = vbNullString Or horoskop = "elekcja") Or lw = "3" Or lw = "p" Or Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Or horoskop = "horefemer" And bw = "optimum" And odkryj = "" Or horoskop = "tmundoskop" Or horoskop = "doradixu" Or horoskop = "tranzegar"
        frmAstrolog.mnuMundo.Visible = horoskop = "ingresy"
        frmAstrolog.mnuUstawWed.Visible = horoskop = "wedyjska"
        frmAstrolog.mnuSolProfek.Visible = horoskop = "profekcja"
        frmAstrolog.mnuHorProfek.Visible = horoskop = "profeksol"
        frmAstrolog.mnuPokazGwiazdy.Visible = Right(horoskop, 9) = "mundoskop"
        ' The zodiac icon needs iDruk(23) to be positive and the bare radix view.
        frmAstrolog.imgZodiak.Visible = iDruk(23) > 0 And horoskop = "radix" And odkryj = ""
        ' This overrides the solariusz-case value. It also covers the return-to-radix view when
        ' the solariusz sub-view is open, and it requires lupka to be off.
        frmAstrolog.mnuZestaw6.Visible = Not lupka And (horoskop = "solariusz" Or (horoskop = "doradixu" And odkryj = "solariusz"))
        ' For a partner view, the figure item is hidden only while figury or figtra is open, so
        ' Zakres shows exactly in those sub-views.
        frmAstrolog.mnuZakres.Visible = horoskop = "partner" And Not frmAstrolog.mnuFigury.Visible
    End Sub
End Module
