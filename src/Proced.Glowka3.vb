' Draws a chart screen onto a Graphics surface and prints a dignities table. glowka3 first paints
' the wheel, then picks one set of tables or listings from the chart kind and mode flags held in
' Deklar, and finally updates menu, magnifier and person-label state. When Deklar.orient is set
' and nothing is being printed, most branches shift the origin by 600 by -450 scaled units and
' record the shift in bmtx, bmty and trans; the shared tail resets it. godnosci prints one row per
' body, turning Deklar.s and Deklar.da into planet symbols through digit lookup strings indexed
' into Deklar.pla.
Option Strict Off
Option Explicit On
Partial Module Proced
    ''' <summary>
    ''' Builds the whole chart view: it draws the wheel, runs exactly one branch of the If/ElseIf
    ''' chain, then runs the shared tail; the GoTo konijon and Exit Sub paths skip that tail.
    ''' </summary>
    Sub glowka3(ByVal graph As Graphics)

        zapTyp()

        ' The harmonic wheel is chosen when lw is "h" and hw is "2"; the same pair of tests later
        ' picks midpunktyHarm over the aspect routines.
        If Deklar.lw = "h" And Deklar.hw = "2" Then
            kolkoharm(graph)
        Else
            kolko(graph)
        End If

        If Deklar.horoskop = "horarna" Then

            ' These four calls run before any translation, so they draw in untranslated
            ' coordinates; Horarny, horrorbis and Antiscia run after the shift.
            badajZacme(graph)

            godzplan(graph)

            badajUkłady(graph)

            frmHorarna.horror(graph)

            If Deklar.orient And Deklar.drukuj = False Then
                ' bmtx, bmty and trans record the applied offset so other code can know the origin
                ' was moved; every later shift in this method repeats this pairing.
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY : Deklar.trans = True
            End If

            frmHorarna.Horarny(graph)

            frmHorarna.horrorbis(graph)

            frmHorarna.Antiscia(graph)

        ElseIf Deklar.lw = "k" Then

            If Deklar.orient And Deklar.drukuj = False Then
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY : Deklar.trans = True
            End If

            planetyKontakt(graph)

        ElseIf Deklar.lw = "q" Or Deklar.arab(0) Then
            drukujPlanety(1, graph)

            If Deklar.orient And Deklar.drukuj = False Then
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY : Deklar.trans = True
            End If

            ' This branch is also entered when arab(0) is set with another lw, and then the 460
            ' variant of the table is used.
            If Deklar.lw = "q" Then
                arabskieTab(graph)
            Else
                arabskieTab460(graph)
            End If
        ElseIf Deklar.lw = "g" Or Deklar.gwiazda(0) Then

            drukujPlanety(1, graph)

            If Deklar.orient And Deklar.drukuj = False Then
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY : Deklar.trans = True
            End If

            ' This branch is also entered when gwiazda(0) is set with another lw; aw "1" selects
            ' gwiazdyTab and any other value selects gwiazdyTab133.
            If Deklar.aw = "1" Then
                gwiazdyTab(graph)
            Else
                gwiazdyTab133(graph)
            End If

        ElseIf Deklar.typ = 2 Then

            If Deklar.horoskop = "szukAspDom" Then
                hlocate(Deklar.ow, 1)
                drukujDomy(2, graph)
            End If

            If Deklar.lw = "o" And Deklar.aw = "1" And Deklar.wkd = True And Deklar.odkryj = "ciagly" Then
                hSize(9)
                hlocate(18, 1)
                hprint("domy progresywne", graph)
                hlocate(48, 1)
                hprint("pozycje progresywne", graph)
            Else

                ' This jump happens before any translation, so skipping the ResetTransform in the
                ' tail leaves no origin shift behind.
                If Deklar.horoskop = "doradixu" And Deklar.lw = "r" And Deklar.aw = "l" Then
                    GoTo konijon
                End If

                ' With Option Strict Off a True comparison converts to -1, so the argument is 1 -
                ' (-1) = 2 when the condition holds and 1 otherwise. And binds tighter than Or, so
                ' ((lw "#" or wkd False) and "doradixu"), each horoskop test, and (lw "h" outside
                ' the harmonic transit and direction cases) are separate alternatives.
                drukujPlanety(1 - ((Deklar.lw = "#" Or Deklar.wkd = False) And Deklar.horoskop = "doradixu" Or
                Deklar.horoskop = "szukAspPla" Or Left(Deklar.horoskop, 5) = "progr" Or Left(Deklar.horoskop, 5) = "dyrek" Or
                Left(Deklar.horoskop, 10) = "planetoidy" Or
                Deklar.lw = "h" And Not ((Deklar.horoskop = "harmontra" Or Left(Deklar.horoskop, 9) = "harmondyr") And
                Deklar.hw = "2")), graph)

            End If

            ' Aspect clicking is set up only for static charts (dyn 0) outside harmonic mode.
            If Deklar.dyn = 0 And Not (Deklar.lw = "h" And Deklar.hw = "2") Then aspklik(graph)

            If Deklar.orient And Deklar.drukuj = False Then
                ' (lw = "h") is -1 when true, so the y shift becomes -450*skalaY + 10*skalaY =
                ' -440*skalaY in harmonic mode and stays -450*skalaY otherwise.
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY - 10 * (Deklar.lw = "h") * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY - 10 * (Deklar.lw = "h") * Deklar.skalaY : Deklar.trans = True
            End If

            If Deklar.lw = "h" And Deklar.hw = "2" Then
                midpunktyHarm(graph)
            ElseIf Deklar.dyn = 0 Then
                aspclick(graph)
            End If

        ElseIf Left(Deklar.horoskop, 7) = "partner" Or Deklar.horoskop = "harmonpor" Then
            drukujPlanety(2, graph)

            If Deklar.orient And Deklar.drukuj = False Then
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY - 10 * (Deklar.lw = "h") * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY - 10 * (Deklar.lw = "h") * Deklar.skalaY : Deklar.trans = True
            End If

            If Deklar.lw = "h" And Deklar.hw = "2" Then
                midpunktyHarm(graph)
            Else
                aspclick(graph)

            End If

            If Deklar.horoskop = "harmonpor" Then
            End If

        ElseIf Deklar.horoskop = "potrojny" Or Deklar.horoskop = "tranzytypor" Then

            If Deklar.orient And Deklar.drukuj = False Then
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY : Deklar.trans = True
            End If


            tabela3(graph)

        ElseIf Deklar.dyn = 1 Then
            drukujPlanety(1, graph)

        ElseIf Deklar.lw = "h" And Deklar.hw = "2" And Deklar.odkryj = "" Then

            drukujPlanety(1, graph)

            If Deklar.orient And Deklar.drukuj = False Then
                ' The fixed -440 matches the value the typ 2 branch computes for lw "h".
                graph.TranslateTransform(600 * Deklar.skalaX, -440 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -440 * Deklar.skalaY : Deklar.trans = True
            End If

            midpunktyHarm(graph)
        Else

            ' This branch returns at once after resetting the cursors of three forms, so
            ' spisbiezacy, gFlag and the tail never run here; no translation has been applied yet.
            If Deklar.rektkol = True Then
                frm1.Cursor = Cursors.Default : frmAstrolog.Cursor = Cursors.Default : frmRektyfikacja.Cursor = Cursors.Default
                getCiagly(graph)
                Exit Sub
            ElseIf Deklar.odkryj = "ciagly" Then
                ' Jumping to the end also skips the getCiagly call in the tail, so continuous mode
                ' draws nothing more on this path.
                GoTo konijon
            End If
            aspklik(graph)

            If Deklar.orient And Deklar.drukuj = False Then
                graph.TranslateTransform(600 * Deklar.skalaX, -450 * Deklar.skalaY)
                Deklar.bmtx = 600 * Deklar.skalaX : Deklar.bmty = -450 * Deklar.skalaY : Deklar.trans = True
            End If

            Planet(graph)
            aspclick(graph)
        End If

        'spis "nieznanego" bieżącego czasu, jako "czasu zdarzenia"
        If (Deklar.blokspis = False And Deklar.dyn = 0) Or (Deklar.lw = "t" And Deklar.horoskop = "doradixu") Then spisbiezacy()

        ' Set only on paths that reach the tail; the early exits leave gFlag unchanged.
        gFlag = 1

        If Deklar.orient And Deklar.drukuj = False Then
            ' This runs even when no branch translated, and it comes before getCiagly, so
            ' getCiagly draws in untranslated coordinates.
            graph.ResetTransform()
            Deklar.bmtx = 0 : Deklar.bmty = 0 : Deklar.trans = False
        End If

        If Deklar.odkryj = "ciagly" Then
            getCiagly(graph)
        End If

        'Przywracamy możliwość wyświetlania Interpretuj
        If Deklar.lw = "o" And Deklar.aw = "2" And Deklar.horoskop = "doradixu" And Deklar.opisprog = True Then
            ' The test reads osobaA1 as it stands before the label reassignment further down, so
            ' it sees the previous labels.
            If Left(Deklar.osobaA1, 6) = "Aspekt" Or Left(Deklar.osobaA1, 6) = "Ingres" Or
               Left(Deklar.osobaA1, 4) = "Faza" Or Left(Deklar.osobaA1, 9) = "Zaćmienie" Or
               Left(Deklar.osobaA1, 9) = "Solariusz" Or Left(Deklar.osobaA1, 9) = "Progresje" Or
               Left(Deklar.osobaA1, 7) = "Persona" Then
                blokInterpret = True
            Else
                blokInterpret = False
            End If
            frmAstrolog.mnuInterpretuj.Visible = Not blokInterpret
        End If

        ' The magnifier shows for typ below 3 outside lw m, e and h, outside lw g or q without
        ' their gwiazda or arab flag, and outside continuous mode; it also shows for several named
        ' chart kinds, for lw "3" or "p", for optimum transits or ephemerides, and for any
        ' doradixu chart.
        frmAstrolog.imgLupa.Visible =
                (Deklar.typ < 3 And (Deklar.lw <> "m" And Not ((Deklar.lw = "g" And Not Deklar.gwiazda(0)) _
                Or (Deklar.lw = "q" And Deklar.arab(0) = False)) And Deklar.lw <> "e" And Deklar.lw <> "h" And
                Deklar.odkryj = "")) Or
                 Deklar.horoskop = "astrokar" Or Deklar.horoskop = "elekcja" Or Deklar.lw = "3" Or Deklar.lw = "p" Or
                ((Deklar.horoskop = "tranzyty" Or Deklar.horoskop = "horefemer") And Deklar.bw = "optimum") Or
                Deklar.horoskop = "doradixu"

        If Deklar.orient = False Then
            If Deklar.horoskop = "radix" And Deklar.odkryj = "" Then
            End If
        End If

        If Deklar.horoskop = "kontaktzegar" Then zegar(graph)

        ' Trim comes before each prefix test, so leading spaces in daneImie do not stop a match.
        If Left(Trim(Deklar.daneImie), 7) = "Kontakt" Then
            Deklar.osobaA1 = Trim(Deklar.daneImie) : Deklar.osobaA2 = Trim(Deklar.daneNazwisko) : Deklar.osobaA3 = Deklar.mt
        ElseIf Left(Trim(Deklar.daneImie), 6) = "Wektor" Then
            Deklar.osobaA1 = "Wektor " & Trim(Deklar.daneNazwisko) : Deklar.osobaA2 = Deklar.databiez : Deklar.osobaA3 = Deklar.mt
        ElseIf Left(Trim(Deklar.daneImie), 7) = "Relacja" Then
            Deklar.osobaA1 = "Relacja " & Trim(Deklar.daneNazwisko) : Deklar.osobaA2 = Deklar.databiez : Deklar.osobaA3 = Deklar.mt
        End If

konijon:

    End Sub

    ''' <summary>
    ''' Prints the dignities table, one row per shown body, in columns 17.4 to 31, picking symbols
    ''' from Deklar.pla by numeric index.
    ''' </summary>
    Sub godnosci(ByVal graph As Graphics)
        'uzupełniona tabelka godności
        Dim x, k, klucz(20), sortarr(20), dz(18) As Integer
        Dim a$, b$, c$, d$, f$
        a$ = Nothing : b$ = Nothing : c$ = "148514851485" : d$ = "723572357235" : f$ = "5143287"

        ' Copying element 0 into slot 18 lets the loop reach it; slots 13 and 14 are filled from
        ' xx1 before the loop starts.
        Deklar.s(18) = Deklar.s(0)

        Deklar.s(13) = Deklar.xx1(1)
        Deklar.s(14) = Deklar.xx1(10)

        Deklar.ij = 0
        For i As Short = 1 To 18
            ' Bodies 6, 12, 16 and 17 are skipped when their display flags are off, and ij counts
            ' only the rows that were printed.
            If Not ((i = 6 And Not Deklar.wysCer) Or (i = 12 And Not Deklar.wysEri) Or (i = 16 And Not Deklar.wysCzK) _
                Or (i = 17 And Not Deklar.wysChi)) Then
                Deklar.ij = Deklar.ij + 1
                hSize(9) : hName("Astrolog1")

                For x = 1 To 12
                    ' The first sign x whose ds(1, x) or ds(2, x) equals da(i) is printed 0.2 rows
                    ' higher; if none matches, nothing is printed in this column.
                    If Deklar.ds(1, x) = Deklar.da(i) Or Deklar.ds(2, x) = Deklar.da(i) Then
                        hlocate(wiersz - 0.2, 17.4)
                        barwa2(CByte(x))
                        hprint(Mid(Deklar.pla, x, 1), graph)
                        Exit For
                    End If
                Next

                ' Int(s/10) gives the ten-degree segment, and its remainder mod 7 plus 1 indexes
                ' f$. For example, s 125 gives 12, 12 - 7 + 1 = 6, so the sixth character of f$ is
                ' used.
                klucz(i) = Int(Deklar.s(i) / 10)

                klucz(i) = CInt(klucz(i) - 7 * Int(klucz(i) / 7) + 1)
                klucz(i) = CInt(Val(Mid(f$, klucz(i), 1)))
                hlocate(Deklar.wiersz, 21) : barwa2(CByte(klucz(i))) : hprint(Mid(Deklar.pla, klucz(i), 1), graph)

                For x = 1 To 60
                    ' The first three-character threshold in b$ that is at least s(i) picks the
                    ' digit at the same position in a$. If no threshold matches, Deklar.k and
                    ' dz(i) keep their previous values.
                    If Deklar.s(i) <= Val(Mid$(b$, 3 * x - 2, 3)) Then
                        Deklar.k = CShort(Val(Mid$(a$, x, 1)))
                        dz(i) = Deklar.k
                        Exit For
                    End If
                Next

                hlocate(Deklar.wiersz, 24.3) : barwa2(CByte(Deklar.k)) : hprint(Mid(Deklar.pla, Deklar.k, 1), graph)

                Deklar.c(i) = CShort(Deklar.da(i) - 4 * Int(Deklar.da(i) / 4))

                Deklar.c(i) = CShort(Deklar.c(i) - 4 * (Deklar.c(i) = 0))

                ' c$ and d$ repeat a four-digit pattern, so with c(i) in 1 to 4 only the first
                ' four characters are read.
                x = Val(Mid$(c$, Deklar.c(i), 1))
                hlocate(Deklar.wiersz, 27.7) : barwa2(x) : hprint(Mid(Deklar.pla, x, 1), graph)
                x = Val(Mid$(d$, Deklar.c(i), 1))
                hlocate(Deklar.wiersz, 31) : barwa2(x) : hprint(Mid(Deklar.pla, x, 1), graph)

                ' This restores the smaller font after the size 9 set at the start of the row.
                hSize(8.5) : If i >= 13 Then
                End If

            End If
        Next

    End Sub

End Module
