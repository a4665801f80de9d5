' Finds the spans inside the window from jdpam to jd3 in which the Moon meets a chosen condition,
' and lists them either in the txtKolko text box or drawn onto a Graphics surface. It also
' prepares the chart shown before such a search. elemoduł runs konplan twice with different
' targets to get each span's start and end, stores them in elc and eld, then resumes past the end
' or makes a second pass with nr set to 1. eleOK chooses between one picked moment and a daily,
' weekly or monthly analysis, sets the house mode and prints positions, then hands off to Elekcja
' or elektor. Both methods share form-level state such as elekrok, syt, nr, ele, nl, odkryj and
' the date fields.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts spans that overlap the window; the heading for the condition is printed only when
    ''' this first reaches 1, so later spans are listed under it.
    ''' </summary>
    Private lek%
    ''' <summary>
    ''' Keeps the sc value of one search result, alongside ybior..jbior, while the second konplan
    ''' call overwrites y, m, d, g, f, sc and jd.
    ''' </summary>
    Private sbior$

    ''' <summary>
    ''' Each pass of the Do loop searches twice from the same jpocz: the first ld or lszu target
    ''' locates one boundary, and the second (ld 7, or lszu one step on) locates the other. nr is
    ''' read but not reset here, so its value on entry picks the first-pass targets.
    ''' </summary>
    Private Sub elemoduł(ByVal graph As Graphics)
        aspefem = False
        ebad = 1

        ZacznijErekcje()
        jd = jdpam

        Do

            ekon = 1
            ' Saved so that the second boundary search starts from the same point as the first
            ' rather than from the first result.
            jpocz = jd
            If unic = 1 Then Call dete()

            datakal(4)

            If elekrok = 1 Then

                ld = 1
            ElseIf elekrok = 2 Then

                If syt = 2 Then

                    If lp = 1 Then
                        ' In arithmetic a VB Boolean True counts as -1, so this gives 1 when nr is
                        ' 0 and 1 + 9 = 10 when nr is 1; the same pattern below yields 8 or 5, 7
                        ' or 4, and 2 or 11.
                        lszu = 1 - 9 * (nr = 1)
                    ElseIf lp = 2 Then
                        If optTradycyjne.Checked = False Then
                            lszu = 8 + 3 * (nr = 1)
                        Else
                            ' With the traditional option checked, nr is forced to 1 while lszu
                            ' keeps its nr-0 value, so the nr check at the end of the loop stops
                            ' after this single pass.
                            nr = 1
                            lszu = 8
                        End If
                    ElseIf lp = 3 Then
                        lszu = 7 + 3 * (nr = 1)
                    ElseIf lp = 4 Then
                        If optTradycyjne.Checked = False Then
                            lszu = 2 - 9 * (nr = 1)
                        Else
                            nr = 1
                            lszu = 2
                        End If
                    End If

                ElseIf syt = 3 Then

                    ' 2 when nr is 0, 4 when nr is 1.
                    lszu = 2 - 2 * (nr = 1)
                End If

            ElseIf elekrok = 4 Then

                ' 1 when nr is 0, 10 when nr is 1.
                lszu = 1 - 9 * (nr = 1)
            ElseIf elekrok = 7 Then

                If syt = 1 Then

                    ' 5 when nr is 0, 7 when nr is 1.
                    lszu = 5 - 2 * (nr = 1)
                Else

                    ' Outside syt 1 the target is the sign picked among the twelve option buttons,
                    ' numbered 1 for Baran through 12 for Ryby, and wyraz carries its caption for
                    ' headings; if none is checked, lszu and wyraz keep their earlier values.
                    If optBaran.Checked Then
                        wyraz = "Księżyc w znaku Barana"
                        lszu = 1
                    ElseIf optByk.Checked Then
                        wyraz = "Księżyc w znaku Byka"
                        lszu = 2
                    ElseIf optBliźnięta.Checked Then
                        wyraz = "Księżyc w znaku Bliźniąt"
                        lszu = 3
                    ElseIf optRak.Checked Then
                        wyraz = "Księżyc w znaku Raka"
                        lszu = 4
                    ElseIf optLew.Checked Then
                        wyraz = "Księżyc w znaku Lwa"
                        lszu = 5
                    ElseIf optPanna.Checked Then
                        wyraz = "Księżyc w znaku Panny"
                        lszu = 6
                    ElseIf optWaga.Checked Then
                        wyraz = "Księżyc w znaku Wagi"
                        lszu = 7
                    ElseIf optSkorpion.Checked Then
                        wyraz = "Księżyc w znaku Skorpiona"
                        lszu = 8
                    ElseIf optStrzelec.Checked Then
                        wyraz = "Księżyc w znaku Strzelca"
                        lszu = 9
                    ElseIf optKoziorożec.Checked Then
                        wyraz = "Księżyc w znaku Koziorożca"
                        lszu = 10
                    ElseIf optWodnik.Checked Then
                        wyraz = "Księżyc w znaku Wodnika"
                        lszu = 11
                    ElseIf optRyby.Checked Then
                        wyraz = "Księżyc w znaku Ryb"
                        lszu = 12
                    End If
                    fraZnaki.Text = wyraz
                End If
            End If

            ' The jd and date fields read after this call are treated as the first boundary found
            ' for the target just set.
            Call konplan("konplaelekt")

            ' jest records whether this first result lies in the half-open window [jdpam, jd3); it
            ' later decides whether ZacznijErekcje is called before the start is stored.
            If jd < jd3 And jd >= jdpam Then
                jest = 1
            Else
                jest = 0
            End If
            zmiana = "h"

            SprawdzStrefe(1)

            ' Copies the first result aside, because the second search below writes to the same
            ' fields.
            ybior = y
            mbior = m
            dbior = d
            gbior = g
            fbior = f
            sbior = sc
            jbior = jd

            ekon = 1
            jd = jpocz

            If unic = 1 Then Call dete()

            datakal(4)

            If elekrok = 1 Then

                ' ld 7 here against ld 1 on the first search.
                ld = 7
            ElseIf elekrok = 2 Then

                If syt = 2 Then

                    If lp = 1 Then
                        ' Each second target is one above its first counterpart for the same nr;
                        ' lp 1 gives 2 or 11 where the first search used 1 or 10.
                        lszu = 2 - 9 * (nr = 1)
                    ElseIf lp = 2 Then
                        If optTradycyjne.Checked = False Then
                            lszu = 9 + 3 * (nr = 1)
                        Else
                            nr = 1
                            lszu = 9
                        End If
                    ElseIf lp = 3 Then
                        lszu = 8 + 3 * (nr = 1)
                    ElseIf lp = 4 Then
                        If optTradycyjne.Checked = False Then
                            lszu = 3 - 9 * (nr = 1)
                        Else
                            nr = 1
                            lszu = 3
                        End If
                    End If

                ElseIf syt = 3 Then

                    lszu = 3 - 2 * (nr = 1)
                End If

            ElseIf elekrok = 4 Then

                ' 9 when nr is 0, 11 when nr is 1.
                lszu = 9 - 2 * (nr = 1)
            ElseIf elekrok = 7 Then

                If syt = 1 Then

                    lszu = 6 - 2 * (nr = 1)
                Else

                    ' Steps to the next sign with wrap-around: lszu 12 gives 12 + 1 - 12 = 1, and
                    ' any other value simply adds 1.
                    lszu += 1 + 12 * (lszu = 12)
                End If
            End If

            Call konplan("konplaelekt")
            zmiana = "h"

            SprawdzStrefe(1)

            ' After these exchanges y..jd hold the first search's result and the bior copies hold
            ' the second's; below, jd is used as a span's start and jbior as its end.
            Call swapShort(ybior, y)
            Call swapShort(mbior, m)
            Call swapShort(dbior, d)
            Call swapShort(gbior, g)
            Call swapShort(fbior, f)
            Call swapString(sbior, sc)
            Call swap(jbior, jd)

            ' For syt 3 an end earlier than the start means the span began before the window, so
            ' the start is moved back to jdpam and its saved date fields.
            If elekrok = 2 And syt = 3 And jbior < jd Then

                jd = jdpam
                y = ypam
                m = mpam
                d = dpam
                g = gpam
                f = fpam
                sc = scpam
            End If

            ' Either boundary inside the window means a span overlaps it and is recorded;
            ' otherwise the Else branch handles a window lying wholly inside one span, or
            ' containing none.
            If jbior >= jdpam And jbior < jd3 Or jd >= jdpam And jd < jd3 Then

                ele += 1
                lek += 1
                ' *** w oknie
                If lek = 1 Then

                    ' The lower-case "elekcja" value sends headings and dates to txtKolko, while
                    ' the capitalised "Elekcja" value selects drawn output in the tests further
                    ' down.
                    If elekrok = 1 Then

                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text & Space$(10) & "Przybywanie Księżyca :" & vbCrLf
                        Else
                            Call hprint("Księżyc przybywa:", graph)
                        End If

                    ElseIf elekrok = 4 Then

                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text & "Księżyc osłabiony na Drodze Ognistej, w Skorpionie lub Koziorożcu:" & vbCrLf
                        Else
                            Call hprint("Księżyc osłabiony na Drodze Ognistej, w Skorpionie lub Koziorożcu:", graph)
                        End If

                    ElseIf elekrok = 7 And syt <> 1 Then

                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text & Space$(6) & wyraz & " :" & vbCrLf
                        Else
                            Call hprint(wyraz & ":", graph)
                        End If
                    End If

                    ' Powyżej przy dokładnej elekcji troche nie pasuje
                    If Not (elekrok = 2 And (syt = 2 Or syt = 3) Or elekrok = 7 And syt = 1) And odkryj = "Elekcja" Then

                        Call hprint("", graph)
                    End If
                End If 'lek=1 zwiazane z: ' *** w oknie 

                ' If the start found lies outside the window, or later than the end,
                ' ZacznijErekcje is called before the start is printed and stored in elc.
                If jest = 0 Or (jest = 1 And jd > jbior) Then 'drugi warunek kiedy jest ekliptyka poruszając się w okienku

                    ZacznijErekcje()
                End If

                ' *** w oknie
                If Not (elekrok = 2 And (syt = 2 Or syt = 3) Or elekrok = 4 Or elekrok = 7 And syt = 1) Then

                    Call datybiez()
                    'jednak nie pasuje dla dokładnej elekcji tego o przybywaniu i obniżaniu księżyca
                    If odkryj = "Elekcja" Then

                        ' (ele - 1) - 3 * Int((ele - 1) / 3) is (ele - 1) mod 3, which lays dates
                        ' out three per row: with a zero orient term, ele 1, 2 and 3 land at
                        ' columns 1.5, 32.5 and 63.5, and ele 4 returns to 1.5.
                        Call hlocate(wiersz, (1.5 + ((31 + 3 * (orient And Not drukuj)) * (ele - 1 - 3 * Int((ele - 1) / 3)))))
                        Call hprint(databiez, graph)
                        Call hprint("- ", graph)
                    Else

                        txtKolko.Text = txtKolko.Text & " " & databiez & " - "
                    End If

                ElseIf elekrok = 4 AndAlso odkryj = "elekcja" Then

                    Call datybiez()
                    txtKolko.Text = txtKolko.Text & " " & databiez & " - "
                End If

                ' elc and eld receive the start and end of span number ele.
                elc(ele) = jd

                jd = jbior

                ' An end beyond jd3 is clipped to the window's end; otherwise the date fields are
                ' restored from the saved end before the end is printed.
                If jd > jd3 Then

                    SkonczErekcje()
                    eld(ele) = jd3
                Else

                    y = ybior
                    m = mbior
                    d = dbior
                    g = gbior
                    f = fbior
                    sc = sbior
                    eld(ele) = jd
                End If

                If Not (elekrok = 2 And (syt = 2 Or syt = 3) Or elekrok = 4 Or elekrok = 7 And syt = 1) Then

                    Call datybiez()

                    If odkryj = "Elekcja" Then 'Elekcja

                        Call hprint(databiez, graph)

                        ' Chyba to nie jest klasyczna elekcja
                        If (ele - 3 * Int((ele - 1) / 3)) = 3 Then

                            nl = 1
                            Call hprint("", graph)
                        Else

                            nl = 0
                        End If
                    Else
                        'tu chyba dla określonej w okrienku elkecji
                        txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                        txtKolko.Refresh() 'bez tego nie ma Refresh w okienku
                    End If

                ElseIf elekrok = 4 Then

                    Call datybiez()
                    If odkryj = "elekcja" Then

                        txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                        txtKolko.Refresh()
                    End If

                End If

                ' Resumes the search 12 past this span's end while that stays inside the window;
                ' otherwise control falls through to the nr check at the end of the loop.
                If jd + 12 < jd3 Then

                    jd += 12
                    Continue Do
                End If

            Else
                '''''''''''''''''''''''' dla elekcji przybywania księżyca
                ' Dla dokrejkącji 25.2.15 b oraz 24.3.16 

                If elekrok = 1 Then  'ekstrakcja

                    ' An end before the start, with neither inside the window, means the whole
                    ' window lies in one span, so jdpam to jd3 is recorded as a single span.
                    If jbior < jd Then

                        ele += 1
                        If odkryj = "elekcja" Then

                            txtKolko.Text = txtKolko.Text & Space$(10) & "Przybywanie Księżyca :" & vbCrLf
                        Else 'wykresy

                            Call hprint("Księżyc przybywa:", graph)
                            Call hprint("", graph)
                        End If
                        ZacznijErekcje()
                        elc(ele) = jdpam
                        Call datybiez()
                        If odkryj = "Elekcja" Then 'wykresy

                            Call hlocate(wiersz, (1.5 + ((31 + 3 * (orient And Not drukuj)) * (ele - 1 - 3 * Int((ele - 1) / 3)))))
                            Call hprint(databiez, graph)
                            Call hprint("- ", graph)
                        Else

                            txtKolko.Text = txtKolko.Text & " " & databiez & " - "
                        End If

                        SkonczErekcje()
                        eld(ele) = jd3
                        Call datybiez()
                        If odkryj = "Elekcja" Then

                            Call hprint(databiez, graph)

                            If (ele - 3 * Int((ele - 1) / 3)) = 3 Then

                                nl = 1
                                Call hprint("", graph)
                            Else

                                nl = 0
                            End If
                        Else

                            txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                        End If

                    ElseIf ele = 0 Then

                        If odkryj = "elekcja" Then

                            txtKolko.Text = txtKolko.Text & Space$(10) & "Księżyc nie przybywa." & vbCrLf
                        Else

                            Call hprint("Księżyc nie przybywa.", graph)
                            nl = 0
                        End If

                    End If
                ElseIf elekrok = 4 Then

                    ' On the nr 0 pass, a window lying inside one span ends the search at once
                    ' through Exit Do, so the nr 1 pass never runs.
                    If nr = 0 Then

                        If jbior < jd Then

                            ele += 1
                            lek += 1
                            If lek = 1 Then

                                If odkryj = "elekcja" Then
                                    txtKolko.Text = txtKolko.Text & "Księżyc osłabiony na Drodze Ognistej, w Skorpionie lub Koziorożcu:" & vbCrLf
                                Else

                                    Call hprint("Księżyc osłabiony na Drodze Ognistej, w Skorpionie lub Koziorożcu:", graph)
                                    Call hprint("", graph)
                                End If
                            End If
                            ZacznijErekcje()
                            elc(ele) = jdpam
                            Call datybiez()

                            If odkryj = "Elekcja" Then

                                Call hprint(databiez, graph)
                                Call hprint("- ", graph)
                            Else

                                txtKolko.Text = txtKolko.Text & " " & databiez & " - "
                            End If

                            SkonczErekcje()
                            eld(ele) = jd3
                            Call datybiez()

                            If odkryj = "Elekcja" Then

                                Call hprint(databiez, graph)
                            Else
                                txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                            End If

                            Exit Do

                        Else

                            byl = 1 'Po co to?
                        End If
                    ElseIf nr = 1 Then

                        If jbior < jd Then

                            ele += 1
                            lek += 1
                            ' The text-box heading depends on lek, while the drawn heading below
                            ' depends only on ele being 1 and is issued whatever odkryj holds.
                            If lek = 1 AndAlso odkryj = "elekcja" Then 'wykresy tego nie zapisuję

                                txtKolko.Text = txtKolko.Text & "Księżyc osłabiony na Drodze Ognistej, w Skorpionie lub Koziorożcu:" & vbCrLf
                            End If

                            If ele = 1 Then

                                Call hprint("Księżyc osłabiony na Drodze Ognistej, w Skorpionie lub Koziorożcu:", graph)
                                Call hprint("", graph)
                            End If
                            ZacznijErekcje()
                            elc(ele) = jdpam
                            Call datybiez()

                            If odkryj = "Elekcja" Then

                                Call hlocate(wiersz, (1.5 + ((31 + 3 * (orient And Not drukuj)) * (ele - 1 - 3 * Int((ele - 1) / 3)))))
                                Call hprint(databiez, graph)
                                Call hprint("- ", graph)
                            Else

                                txtKolko.Text = txtKolko.Text & " " & databiez & " - "
                            End If

                            SkonczErekcje()
                            eld(ele) = jd3
                            Call datybiez()

                            If odkryj = "Elekcja" Then

                                Call hprint(databiez, graph)
                            Else
                                txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                            End If

                            Exit Do
                        ElseIf ele = 0 And odkryj = "Elekcja" Then

                            Call hprint("Księżyc nie jest zodiakalnie osłabiony.", graph)
                            nl = 1
                            Call hprint("", graph)
                        End If
                    End If

                ElseIf elekrok = 7 Then


                    If nr = 0 Then

                        If jbior < jd Then

                            ele += 1
                            ' The heading appears only outside syt 1 and only before the first
                            ' span.
                            If Not (syt = 1) And ele = 1 Then

                                If odkryj = "elekcja" Then
                                    txtKolko.Text = txtKolko.Text & Space$(6) & wyraz & " :" & vbCrLf
                                Else
                                    Call hprint(wyraz & ":", graph)
                                    Call hprint("", graph)
                                End If
                            End If
                            ZacznijErekcje()
                            elc(ele) = jdpam
                            If syt <> 1 Then

                                Call datybiez()

                                If odkryj = "Elekcja" Then

                                    Call hlocate(wiersz, (1.5 + ((31 + 3 * (orient And Not drukuj)) * (ele - 1 - 3 * Int((ele - 1) / 3)))))

                                    Call hprint(databiez, graph)
                                    Call hprint("- ", graph)
                                Else

                                    txtKolko.Text = txtKolko.Text & " " & databiez & " - "
                                End If

                            End If

                            SkonczErekcje()
                            eld(ele) = jd3
                            ' In syt 1 no dates are printed; the span is only stored in elc and
                            ' eld.
                            If syt = 1 Then Exit Do
                            Call datybiez()

                            If odkryj = "Elekcja" Then

                                Call hprint(databiez, graph)

                                If (ele - 3 * Int((ele - 1) / 3)) = 3 Then

                                    nl = 1
                                    Call hprint("", graph)
                                Else

                                    nl = 0
                                End If
                            Else

                                txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                            End If

                            Exit Do
                        Else
                            byl = 1
                            If ele = 0 Then nl = 1
                        End If
                    ElseIf nr = 1 Then

                        ' The nr 1 pass of mode 7 stores the whole window as one span without any
                        ' output.
                        If jbior < jd Then

                            ele += 1
                            ZacznijErekcje()
                            elc(ele) = jdpam
                            SkonczErekcje()
                            eld(ele) = jd3
                            Exit Do
                        End If

                    End If
                End If

                ' Repaints fraOpcje after a pass that found no boundary inside the window.
                fraOpcje.Refresh()
            End If

            ' Starting from nr 0, the precise modes (elekrok 2 with syt 2 or 3, elekrok 4, elekrok
            ' 7 with syt 1) get one more pass with nr 1, restarting from jdpam; every other case
            ' leaves the loop.
            If nr < 1 And (elekrok = 2 And (syt = 2 Or syt = 3) Or elekrok = 4 Or elekrok = 7 And syt = 1) Then

                nr += 1
                ZacznijErekcje()
                jd = jdpam
            Else

                Exit Do
            End If

        Loop

        ' *** w oknie
        If nl = 0 And Not (elekrok = 2 And (syt = 2 Or syt = 3) Or elekrok = 4 Or elekrok = 7 And syt = 1) Then

            If odkryj = "Elekcja" Then

                Call hprint("", graph)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the display for one chosen moment (optWybrany checked or elekrok 12) or for a period
    ''' of dni days, then runs Elekcja or elektor on the same Graphics; the wait cursor is switched
    ''' back at the end.
    ''' </summary>
    Public Sub eleOK(ByVal graph As Graphics)


        Me.Cursor = Cursors.WaitCursor

        If optWybrany.Checked = True Or elekrok = 12 Then

            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      H O R O S K O P   E L E K C Y J N Y"
            ' elekrok 0 recomputes the coordinates and the date text; any other value is reset to
            ' 0, and unless bw is "optimum" the date is also drawn in Arial 9.
            If elekrok = 0 Then
                Call wspolrzgeogr()
                Call datybiez()
            ElseIf bw <> "optimum" Then
                elekrok = 0
                Call datybiez()
                Call hName("Arial")
                Call hSize(9)
                Call hprint(databiez, graph)
            Else
                elekrok = 0
            End If

            If odkryj = "elekcja" Then
                txtData.Text = databiez & "   " & mt
                txtData.Refresh()
            End If
            typ = 1

            Call czasgw()

            ' When bm exceeds 90 - ekl the house system is forced to equal houses from Asc and
            ' chk8 is cleared; with ekl at 23, for example, any bm above 67 does this. Otherwise
            ' the user's sysd applies.
            If bm > 90 - ekl Then
                sd = "Równe od Asc"
                chk8.Checked = False
            Else
                sd = sysd
            End If

            ' bezdom encodes the house system in one letter: t for none, a for equal from Asc, m
            ' for equal from MC, n for any other; t later hides items 13 and 14.
            If sd = "Bez domów" Then
                bezdom = "t"
            ElseIf sd = "Równe od Asc" Then
                bezdom = "a"
            ElseIf sd = "Równe od MC" Then
                bezdom = "m"
            Else
                bezdom = "n"
            End If

            unic = uniw
            ' definiuje zmienne, suwaki, fpole(1-3)
            Call domy("")

            ' The house table is drawn only in drawn output, before pozycje runs.
            If odkryj = "Elekcja" Then Call drukujDomy(1, graph)
            Call pozycje("")

            Call zapTyp()

            If odkryj = "elekcja" Then

                panKolko.Visible = True
                Me.Refresh()
            Else 'wykresy i dokładne elekcje

                Call hName("Arial")
                Call hlocate(46, 1)
                Call hprint("pozycje planet", graph)
                Call hprint("", graph)
                ' Items 1 to 17 are printed two rows apart, skipping 13 and 14 when there are no
                ' houses and 6, 12, 16 or 17 when their wys flag is off. Each row ends with the
                ' sign character taken from zzod at position da(i), drawn in colour 9, after which
                ' colour 16 is set.
                For i As Short = 1 To 17

                    If Not (((i = 13) Or (i = 14)) And (bezdom = "t")) And
                   Not ((Not wysCer) And i = 6) And
                   Not ((Not wysEri) And i = 12) And
                   Not ((Not wysCzK) And i = 16) And
                   Not ((Not wysChi) And i = 17) Then
                        karet = kka1(i)
                        x1 = s1(i)
                        Call drukujPozycje(i, 3, graph)

                        Call hlocate(wiersz + 0.2, kolumna)
                        Call kredka(9)
                        Call hprint(Mid$(zzod, da(i), 1), graph)
                        Call kredka(16)
                        Call hlocate(wiersz + 2, 1)

                    End If
                Next i

                Call kolko(graph)
            End If

            Call badajJałowy(graph)

            Call Elekcja(graph)

            If odkryj = "elekcja" Then Me.Refresh()
        Else 'kol maks i i dziennie

            ' dni 1 and 7 get the daily and weekly titles; any other value gets the monthly one.
            If dni = 1 Then
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      D Z I E N N A   A N A L I Z A   E L E K C Y J N A"
            ElseIf dni = 7 Then
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      T Y G O D N I O W A   A N A L I Z A   E L E K C Y J N A"
            Else
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      M I E S I Ę C Z N A   A N A L I Z A   E L E K C Y J N A"
            End If

            ' Clears elekrok and the span counter ele before the period analysis.
            elekrok = 0
            ele = 0

            If odkryj = "elekcja" Then txtCzas.Text = Str(dni) & " d  0 h  0 m"
            Call czasgw()

            ' The same house-system forcing as in the chosen-moment branch.
            If bm > 90 - ekl Then
                sd = "Równe od Asc"
                chk8.Checked = False
            Else
                sd = sysd
            End If

            If sd = "Bez domów" Then
                bezdom = "t"
            ElseIf sd = "Równe od Asc" Then
                bezdom = "a"
            ElseIf sd = "Równe od MC" Then
                bezdom = "m"
            Else
                bezdom = "n"
            End If

            ' chk0 is left checked in the indeterminate state before badajJałowy and elektor run.
            chk0.Checked = True
            chk0.CheckState = CheckState.Indeterminate
            Call badajJałowy(graph)

            elektor(graph)

        End If
        Me.Cursor = Cursors.Default

    End Sub
End Class
