' Prints one or two columns of planetary positions onto graph: first for person A or the single
' chart, then, when typ and the chart kind call for it, a second column for person B or the
' compared chart. Module-wide settings such as horoskop, lw, hw, typ and the visibility flags
' choose each header text, which bodies are skipped and where each column stops. Every row sets x1
' (and karet for plain positions) before calling drukujPozycje, then steps the cursor down through
' hlocate and wiersz. The counter k1 from the first column is kept or reset before the second
' column, whose loop stops when k1 plus k2 reaches a page limit.
Partial Module Proced


    Sub drukujPlanety(ByVal par As Integer, ByVal graph As Graphics)

        hName("Arial") : hSize(9)


        ' CShort(True) is -1, so the starting row is ow + 1 for "harmonpor" and ow + 2 otherwise.
        hlocate((ow + 2 + CShort(horoskop = "harmonpor")), 1)
        If par = 1 Then
            ' And binds tighter than Or here, so the harmonic clause reads ((harmon, or
            ' harmontra/harmondyr with kontharm "n") and hw "2"). When any clause holds, control
            ' jumps to label 20 and skips person A's header and list altogether.
            If (wkd And lw <> "h") Or horoskop = "horefemer" Or (lw = "o" And horoskop = "doradixu") Or Left(horoskop, 5) = "progr" Or Left(horoskop, 5) = "dyrek" Or horoskop = "szukAspDom" Or (horoskop = "harmon" Or (horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr") And kontharm = "n") And hw = "2" Or lw = "q" Or arab(0) Or lw = "g" Or gwiazda(0) Or lw = "z" Then
                GoTo 20
            ElseIf ((horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr") And kontharm = "t") Then
                ' Harmonic transit or direction with kontharm "t" starts the column one row above
                ' the current one; every other case with par = 1 starts at fixed row 24.
                hlocate(wiersz - 1, 1)
            Else
                hlocate(24, 1)
            End If
        End If
        ' Only typ 3 and above label the first column with a person's name; lower types get a
        ' plain description of the positions instead.
        If typ > 2 Then
            If osobaA1 <> "" Then
                If Left(horoskop, 7) = "partner" Then
                    If horoskop = "partnerProg" And odkryj = "" Then
                        ' With orient set and drukuj not set, the limit falls from 21 to 15
                        ' characters (21 + 6 * -1). When the name is too long, initial plus
                        ' surname is used if the surname fits, otherwise skrocWpis is called.
                        If Len(osobaA1) > 21 + 6 * CShort(orient And Not drukuj) Then
                            If imieA <> Nothing And nazwisA <> Nothing And Len(nazwisA) < 20 + 6 * CShort(orient And Not drukuj) Then
                                wyraz = Left(imieA, 1) & "." & nazwisA
                            Else
                                skrocWpis(osobaA1, 21 + 6 * CShort(orient And Not drukuj))
                            End If
                            wyraz = "Progr. " & wyraz
                            hprint("A - " & wyraz, graph)
                        Else
                            hprint("A - Progr. " & osobaA1, graph)
                        End If
                    Else
                        ' Same shortening as the progressed case, with six more characters allowed
                        ' because no "Progr. " prefix is added: 27, or 21 with orient set and
                        ' drukuj not set.
                        If Len(osobaA1) > 27 + 6 * CShort(orient And Not drukuj) Then
                            If imieA <> Nothing And nazwisA <> Nothing And Len(nazwisA) < 26 + 6 * CShort(orient And Not drukuj) Then
                                wyraz = Left(imieA, 1) & "." & nazwisA
                            Else
                                skrocWpis(osobaA1, 27 + 6 * CShort(orient And Not drukuj))
                            End If
                            hprint("A - " & wyraz, graph)
                        Else
                            hprint("A - " & osobaA1, graph)
                        End If
                    End If
                Else
                    hprint("A - " & osobaA1, graph)
                End If
            Else
                If nieradixA <> "" Then
                    hprint("A - " & nieradixA, graph)
                Else
                    If osobaA2 <> "" Then
                        hprint("A - " & osobaA2, graph)
                    Else
                        hprint("osoba A", graph)
                    End If
                End If
            End If
        Else
            If horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
                hprint("pozycje harmoniczne natalne", graph)
            Else
                If lw = "h" And hw = "2" And horoskop = "harmon" Then
                    hprint("pozycje harmoniczne", graph)
                Else
                    hprint("pozycje radixowe", graph)
                End If
            End If
        End If

        hlocate(wiersz + 3, 1)
        k1 = 0 '  k1 = numer cyklu w symbolach pozycji planetarnych

        ' The upper bound is 17 by default, 12 for planetoid charts (17 - 5) and 18 for harmonic
        ' charts other than "harmonpor" (17 + 1).
        For n As Short = 1 To 17 + CShort(Left(horoskop, 10) = "planetoidy") * 5 - CShort((lw = "h") And (hw = "2") And horoskop <> "harmonpor") 'poz.planetarnych

            ' A skipped body jumps to label 10, so k1 is not advanced and skipped bodies leave no
            ' empty rows. Bodies 6, 11, 12 and 17 are also dropped when yy2 is below -1 or at
            ' least 2500, or when s2(n) holds 1000.
            If (nieradixA = "Projekt") And ((n > 14) Or (ir2 = 1) And (n = 6 And ip2 < 12 Or (n > ip2 + CShort(n = 12)) And (n < 13))) _
                OrElse ((n = 6) And (Not wysCer) Or (n = 12) And Not wysEri Or (n = 16) And Not wysCzK Or (n = 17) And (Not wysChi Or typ = 4)) _
            OrElse (((n = 6) Or (n = 11) Or (n = 12) Or (n = 17)) And ((yy2 < -1) Or (yy2 >= 2500)) And (nieradixA <> "Projekt") And (nieradixA <> "Kontakt") And (nieradixA <> "Wektor chwili")) _
            OrElse (((n = 13) Or (n = 14)) And (bezdom2 = "t")) OrElse (((n = 6) Or (n = 11) Or (n = 12) Or (n = 17)) And (s2(n) = 1000)) Then GoTo 10

            ' Only typ 1 reads sA; the other types take the first column from s2.
            If typ = 1 Then
                x1 = sA(n)
            Else
                x1 = s2(n)
            End If

            If (lw <> "h") Or (hw <> "2") Then  'pozycje radixowe
                karet = kka2(n)
                drukujPozycje(n, 3, graph)
                ' The sign glyph is the single character at position da(n) in zzod, printed in
                ' kredka(9) slightly below the current row.
                hlocate(wiersz + 0.18, kolumna) : kredka(9)
                hprint(Mid(zzod, da(n), 1), graph)
                hlocate(wiersz + 2, 1) 'krok pionowy w dół
            ElseIf Mid(horoskop, 1, 6) = "harmon" Then  'pozycje harmoniczne
                x1 = sA(n)
                drukujPozycje(n, 5, graph) 'sA(N)-pozycja radixowa, która użyta została do wyliczenia pozycji harmonicznej sB(N)
                hlocate(wiersz + 2.2, 1)    'krok pionowy w dół
            Else
                drukujPozycje(n, 5, graph)
                hprint("", graph)
            End If

            k1 = k1 + 1 'STEROWNIE LICZBĄ PLANET DRUKOWANYCH PIONOWO

            ' The column closes after 13 rows by default, 14 for typ 2 (13 + 1) and 12 for typ 3
            ' with lw "h". For harmonic transit or direction with aw "2" and kontharm "t", four
            ' more rows are allowed.
            If k1 = 13 - CShort(typ = 2) + CShort((typ = 3) And (lw = "h")) - 4 * CShort(((horoskop = "harmontra") Or (Left(horoskop, 9) = "harmondyr")) And (aw = "2") And (kontharm = "t")) Then Exit For
10:     Next n

20:
        ' The second column appears only for multi-chart types or chart kinds that compare two
        ' sets of positions. Harmonic transit or direction with kontharm "t" returns before it.
        If (typ > 1) Or (horoskop = "horefemer") Or (Left(horoskop, 5) = "progr") Or (Left(horoskop, 5) = "dyrek") Or (horoskop = "zegar") Or ((lw = "h") And (hw = "2")) Or arab(0) Or gwiazda(0) Then
            If ((horoskop = "harmontra") Or (Left(horoskop, 9) = "harmondyr")) And (kontharm = "t") Then Exit Sub
            ' k1 is preset here because the loop below stops when k1 + k2 hits one limit. With par
            ' = 1 and wkd, k1 is 8 for harmonic charts (11 - 3) and 11 otherwise. With dyn = 1 it
            ' is 0 for charts without houses and 14 for typ 2 (11 + 3). In any other case, the
            ' value left by the first column is kept.
            If (par = 1) And wkd Then  'start wiersza pozycji planet osoby B w końcowym wyliczeniu interaspektu na bieżącej stronie listydy
                k1 = 11 + 3 * CShort((lw = "h") And (hw = "2") And (horoskop <> "harmonpor"))
            ElseIf dyn = 1 Then
                If (bezdom = "t") And (typ = 1) Or (bezdom1 = "t") And (typ = 2) Then
                    k1 = 0
                ElseIf Not wkd Then
                    k1 = 11 - 3 * CShort(typ = 2)
                End If
            End If

            hName("Arial") : hSize(9) : kredka(16)

            ' With par = 1 and either wkd or (lw not "t" and odkryj "ciagly"), the header goes one
            ' row up (wiersz - 1); otherwise it goes one row down.
            hlocate(wiersz + 1 + 2 * CShort((par = 1) And (wkd Or lw <> "t" And odkryj = "ciagly")), 1)      'nagłówki kolumny planet osoby B
            If Left(horoskop, 7) = "partner" Or (horoskop = "harmonpor") Then
                If osobaB1 <> "" Then
                    If horoskop = "partnerProg" Then
                        ' The B limits run 3 characters above A's and shrink by 9, not 6, under
                        ' orient without drukuj: 24 becomes 15 here, and 30 becomes 21 below.
                        If Len(osobaB1) > 24 + 9 * CShort(orient And Not drukuj) Then
                            If imieB <> Nothing And nazwisB <> Nothing And Len(nazwisB) < 23 + 9 * CShort(orient And Not drukuj) Then
                                wyraz = Left(imieB, 1) & "." & nazwisB
                            Else
                                skrocWpis(osobaB1, 24 + 9 * CShort(orient And Not drukuj))
                            End If
                            wyraz = "Progr. " & wyraz
                            hprint("B - " & wyraz, graph)
                        Else
                            hprint("B - Progr. " & osobaB1, graph)
                        End If
                    Else
                        If Len(osobaB1) > 30 + 9 * CShort(orient And Not drukuj) Then
                            If imieB <> Nothing And nazwisB <> Nothing And Len(nazwisB) < 29 + 9 * CShort(orient And Not drukuj) Then
                                wyraz = Left(imieB, 1) & "." & nazwisB
                            Else
                                skrocWpis(osobaB1, 30 + 9 * CShort(orient And Not drukuj))
                            End If
                            hprint("B - " & wyraz, graph)
                        Else
                            hprint("B - " & osobaB1, graph)
                        End If
                    End If
                Else
                    If nieradixB <> "" Then
                        hprint("B - " & nieradixB, graph)
                    Else
                        If osobaB2 <> "" Then
                            hprint("B - " & osobaB2, graph)
                        Else
                            hprint("osoba B", graph)
                        End If
                    End If
                End If
            Else
                If (Left(horoskop, 5) = "progr") And Not ((aw = "1") And (odkryj = "ciagly")) Then
                    hprint("pozycje progresywne", graph)
                ElseIf Left(horoskop, 5) = "dyrek" Then
                    hprint("pozycje dyrekcyjne", graph)
                ElseIf horoskop = "doradixu" Then
                    If lw = "t" Then
                        If bw = "1" Then
                            hprint("pozycje solarne", graph)
                        ElseIf bw = "2" Then
                            hprint("pozycje lunarne", graph)
                        Else
                            hprint("pozycje planetarne", graph)
                        End If
                    Else
                        If lw = "o" Then
                            hprint("pozycje progresywne", graph)
                        ElseIf lw = "j" Then
                            hprint("pozycje dyrekcyjne", graph)
                        ElseIf lw = "h" Then
                            hprint("pozycje harmoniczne", graph)
                        ElseIf lw = "#" Then
                            hprint("pozycje poczęciowe", graph)
                        End If
                    End If

                Else
                    ' A continuous progression prints two headers, the second at a fixed row, and
                    ' returns without listing B's positions.
                    If (lw = "o" And aw = "1" And odkryj = "ciagly") Then
                        hprint("domy progresywne", graph)
                        hlocate(59.58, 1)
                        hprint("pozycje progresywne", graph)
                        Exit Sub
                    ElseIf lw = "t" Or (horoskop = "harmontra") Then
                        hprint("pozycje tranzytowe", graph)
                    ElseIf lw = "o" Or Left(nieradixc, 9) = "Progresje" Then
                        hprint("pozycje progresywne", graph)
                    ElseIf Left(nieradix, 9) = "Solariusz" Then
                        hprint("pozycje solarne", graph)
                    ElseIf Left(nieradix, 9) = "Lunariusz" Then
                        hprint("pozycje lunarne", graph)
                    ElseIf (lw = "j") Or Left(horoskop, 9) = "harmondyr" Then
                        hprint("pozycje dyrekcyjne", graph)
                    ElseIf Left(horoskop, 10) = "planetoidy" Then
                        hprint("pozycje planetoid", graph)
                    ElseIf (lw = "q") Or (lw = "g") Then
                        hprint("pozycje radixowe", graph)
                    ElseIf horoskop = "harmon" Then
                        hprint("pozycje harmoniczne", graph)
                    Else
                        hprint("pozycje planetarne", graph)
                    End If
                End If
            End If

            hlocate(wiersz + 3, 1)

            k2 = 0   '  k2=numer cyklu w symbolach pozycji planetarnych osoby B

            ' Harmonic charts other than "harmonpor" discard the k1 set above, so the stop test at
            ' the loop's end counts only this column's rows.
            If (lw = "h") And (hw = "2") And horoskop <> "harmonpor" Then k1 = 0

            ' The bound is 20 by default, 6 for planetoid charts (20 - 14), 17 for harmonic charts
            ' other than "harmonpor" and 18 when lw is "q" or "g".
            For n As Short = 1 To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy") _
                + 3 * CShort((lw = "h") And (hw = "2") And (horoskop <> "harmonpor")) + 2 * CShort((lw = "q") Or (lw = "g"))   'początek drukowania pozycji planetarnych osoby B


                If Left(horoskop, 10) = "planetoidy" Then 'planetoidy
                    ' For the plain "planetoidy" chart, the list skips index 1 when wysCer is set
                    ' and index 6 when wysEri is set. The general skip rules below do not apply to
                    ' planetoid charts.
                    If ((n = 1) And wysCer Or (n = 6) And wysEri) And horoskop = "planetoidy" Then GoTo 15
                Else
                    ' Typ 2 shows only the bodies WybranaPlaneta accepts for tpd. With lw "3",
                    ' bodies 17, 19 and 20 are always hidden.
                    If ((typ > 2) And (nieradixB = "Projekt")) And ((n > 14) Or (ir1 = 1) And ((n = 6) And (ip1 < 12) Or (n > ip1 + CShort(n = 12)) And (n < 13))) _
                    OrElse ((typ = 2) And Not WybranaPlaneta(tpd, n)) _
                        OrElse ((n = 6) And Not wysCer Or (n = 12) And Not wysEri Or (n = 16) And Not wysCzK Or (n = 17) And (Not wysChi Or (lw = "3")) Or (n = 19) And (Not wysVtx Or (lw = "3")) Or (n = 20) And (Not wysPkt Or (lw = "3"))) _
                    OrElse ((n = 13) Or (n = 14)) And ((bezdom1 = "t") Or (horoskop = "horefemer") And (dyn = 1)) _
                    OrElse ((n = 6) Or (n = 11) Or (n = 12) Or (n = 17)) And ((typ > 2) And (nieradixB <> "Projekt") And (nieradixB <> "Kontakt") And (nieradixB <> "Wektor chwili") Or (typ = 2)) And ((yy1 < -1) Or (yy1 >= 2500)) _
                    OrElse ((n = 6) Or (n = 11) Or (n = 12) Or (n = 17)) And (s1(n) = 1000) Then GoTo 15
                End If

                If ((lw <> "h") Or (hw <> "2")) Then  'pozycje radixowe

                    x1 = s1(n)
                    karet = kka1(n)
                    ' fi is the house of the planet among the cusps xx1, as Planet finds it for a
                    ' single chart (da, its sign, is set below): the dispositors' graph by houses
                    ' and its Kontynuacja read both.
                    If n < 13 Then
                        Dim i As Integer
                        For i = 1 To 12
                            ' Both angles are measured from the first cusp and reduced into 0 to
                            ' 360 by x - 360 * Int(x / 360), so the 0° wrap does not matter.
                            ' Example: cusps at 100 and 130 with the planet at 115 give 15 < 30,
                            ' so the loop exits at i = 2 and the house is 1. A planet beyond every
                            ' later cusp leaves i = 13, giving house 12.
                            If s1(n) - xx1(1) - 360 * Int((s1(n) - xx1(1)) / 360) < xx1(i) - xx1(1) - 360 * Int((xx1(i) - xx1(1)) / 360) Then Exit For
                        Next i
                        fi(n) = CByte(i - 1)
                    End If

                    ' Planetoid charts pass 4 instead of 3 as drukujPozycje's second argument.
                    drukujPozycje(n, 3 - CShort(Left(horoskop, 10) = "planetoidy"), graph)

                    hlocate(wiersz, kolumna) : kredka(9)
                    hprint(Mid(zzod, da(n), 1), graph)
                    hlocate(wiersz + 2.2, 1) 'krok pionowy w dół
                ElseIf horoskop = "harmon" Then  'pozycje harmoniczne

                    x1 = sA(n)
                    drukujPozycje(n, 5, graph) 'sA(N)-pozycja radixowa, która użyta została do wyliczenia pozycji harmonicznej sB(N)

                    hlocate(wiersz + 2.2, 1)    'krok pionowy w dół

                ElseIf Mid(horoskop, 1, 6) = "harmon" Then  'pozycje harmoniczne
                    x1 = sB(n)
                    drukujPozycje(n, 5, graph)

                    hlocate(wiersz + 2.2, 1)    'krok pionowy w dół
                Else
                    x1 = s1(n)
                    drukujPozycje(n, 5, graph) : hprint("", graph)
                End If

                k2 = k2 + 1   'numer cyklu w symbolach pozycji planetarnych osoby B

                ' The limit is 26 rows across both columns. It is 28 for typ 2, unless lw is "q"
                ' or "g" with either orient off or drukuj set. It is 24 for typ 3 with lw "h" and
                ' 25 for an ephemeris chart with dyn = 1. Example: typ 2 with k1 preset to 14
                ' leaves room for 14 rows of B.
                If k1 + k2 = 26 - 2 * CShort(typ = 2 And Not ((Not orient Or drukuj) And ((lw = "q") Or (lw = "g")))) + 2 * CShort((typ = 3) And (lw = "h")) + CShort((horoskop = "horefemer") And (dyn = 1)) Then Exit For


15:     Next n

            ' Each row switched to kredka(9) for its sign glyph, so colour 16 is set again once
            ' the column ends.
            kredka(16)

        End If

    End Sub


End Module
