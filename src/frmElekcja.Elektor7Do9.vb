' Runs elections steps 7, 8 and 9, each of which narrows a set of candidate time intervals and
' reports the outcome. The intervals travel between the steps in shared arrays (elc/eld, with
' elcprim/eldprim and ela/elb as holding copies), and their counts travel in shared fields: ele,
' jk, ik, lk and li. Output goes to the printed page through hprint when odkryj is "Elekcja", or
' to the txtKolko and txtAnaliza boxes when it is "elekcja". Each step puts its checkbox into
' Indeterminate on entry and sets it to Checked only after a full pass with intervals left. When
' nothing survives, the step sets elewyraz to "elekoniec" and stops.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    '============== moduły elekcyjne ================================

    Private Sub elektor7(ByVal graph As Graphics)
        'sprawdza pozycje Księżyca i Ascendentu
        chk7.CheckState = CheckState.Indeterminate
        elekrok = 7
        lek = 0
        ' These shared fields are reset on every call, so elemoduł starts from a fixed setup. ele
        ' and nr start at zero, which means the interval count begins empty and the badajKąty call
        ' below gets nr = 0.
        lw = "f" : aw = "5" : bw = "anelek" : tw = 1 : pw = 1 : pew = 2 : kszu = 2 : nr = 0 : ele = 0 : byl = 0

        ' This block runs only for syt 1 and syt 6 and above. The block below runs only for syt
        ' under 6, so syt = 1 passes through both and syt 2 to 5 skip elemoduł entirely.
        If syt = 1 Or syt > 5 Then
            elemoduł(graph)
            ' For syt 6 and above, the message names whichever zodiac option button is checked.
            ' The sign tested therefore comes from the form, not from syt.
            If ele = 0 Then         'brak niepomyślnego przedziału
                If syt = 1 Then
                    wyraz = "Księżyc nie przebywa we Lwie lub Wadze."
                ElseIf syt > 5 Then
                    If optBaran.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Barana."
                    ElseIf optByk.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Byka."
                    ElseIf optBliźnięta.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Bliźniąt."
                    ElseIf optRak.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Raka."
                    ElseIf optLew.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Lwa."
                    ElseIf optPanna.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Panny."
                    ElseIf optWaga.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Wagi."
                    ElseIf optSkorpion.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Skorpiona."
                    ElseIf optStrzelec.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Strzelca."
                    ElseIf optKoziorożec.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Koziorożca."
                    ElseIf optWodnik.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Wodnika."
                    ElseIf optRyby.Checked Then
                        wyraz = "Księżyc nie przebywa w znaku Ryb."
                    End If
                End If
                ' Only the exact text "Elekcja" sends the message to the printed page; any other
                ' value of odkryj appends it to txtKolko.
                If odkryj = "Elekcja" Then
                    hprint(wyraz, graph) : hprint("", graph)
                Else
                    txtKolko.Text = txtKolko.Text + " " & wyraz & vbCrLf
                    txtKolko.Refresh()
                End If
            Else
                ' When elemoduł found intervals (ele > 0), they are passed to porządkujPrzedziały
                ' before the rest of the step uses them.
                porządkujPrzedziały()
            End If
        End If

        If syt < 6 Then
            ' The test bm < 90 - ekl is repeated below to choose the heading and the summary
            ' wording, and all copies must stay identical. For example, with ekl = 20 the limit is
            ' 70: bm = 65 runs badajKąty and uses the "Asc" wording, while bm = 75 skips it and
            ' uses the Moon-only text.
            If bm < 90 - ekl Then badajKąty(nr)

            If ele > 0 Then
                If syt = 1 Then
                    If bm < 90 - ekl Then
                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text + " Jakości zodiakalne Księżyca / Ascendentu :" & vbCrLf
                            txtKolko.Refresh()
                        Else
                            hprint("Księżyc we Lwie lub w Wadze, Asc nie w znakach zmiennych i nie w Baranie:", graph)
                        End If
                    Else
                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text + " Jakości zodiakalne Księżyca :" & vbCrLf
                            txtKolko.Refresh()
                        Else
                            hprint("Księżyc we Lwie lub w Wadze :", graph)
                        End If
                    End If
                ElseIf syt = 2 Then
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text + Space(3) & "Ascendent w Baranie lub Skorpionie :" & vbCrLf
                        txtKolko.Refresh()
                    Else
                        hprint("Ascendent w Baranie lub Skorpionie:", graph)
                    End If
                ElseIf ((syt = 3 Or syt = 4) And optKupno.Checked) Or syt = 5 Then
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text + Space(5) & "Ascendent w znaku stałym :" & vbCrLf
                        txtKolko.Refresh()
                    Else
                        hprint("Ascendent w znaku stałym:", graph)
                    End If
                Else
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text + " Asc w znaku kardynalnym lub zmiennym :" & vbCrLf
                        txtKolko.Refresh()
                    Else
                        hprint("Asc w znaku kardynalnym lub zmiennym:", graph)
                    End If
                End If
                If odkryj = "Elekcja" Then hprint("", graph)

                drukujPrzedziały(graph)
                ' If gFlag is 0 after printing, the menu is reloaded and the step ends here. In
                ' that case przedział, the summary line and the Checked state are all skipped, and
                ' elewyraz is not set.
                If gFlag = 0 Then wczytajMenu(0) : Exit Sub
            Else
                If syt = 1 Then
                    If bm < 90 - ekl Then
                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text + " Brak Księżyca we Lwie lub Wadze i Asc. nie w znaku zmiennym i Baranie." & vbCrLf
                            txtKolko.Refresh()
                        Else
                            hprint("Brak Księżyca we Lwie lub Wadze i Ascendentu nie w znakach zmiennych i nie w Baranie.", graph)
                        End If
                    Else
                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text + " Brak Księżyca we Lwie lub Wadze." & vbCrLf
                            txtKolko.Refresh()
                        Else
                            hprint("Brak Księżyca we Lwie lub Wadze.", graph)
                        End If
                    End If
                ElseIf syt = 2 Then
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text + " Brak Ascendentu w Baranie lub Skorpionie :" & vbCrLf
                        txtKolko.Refresh()
                    Else
                        hprint("Brak Ascendentu w Baranie lub Skorpionie:", graph)
                    End If
                ElseIf ((syt = 3 Or syt = 4) And optKupno.Checked) Or syt = 5 Then
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text + " Brak Ascendentu w znaku stałym :" & vbCrLf
                        txtKolko.Refresh()
                    Else
                        hprint("Brak Ascendentu w znaku stałym:", graph)
                    End If
                Else
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text + "Brak Ascendentu w znaku kardynalnym lub zmiennym :" & vbCrLf
                        txtKolko.Refresh()
                    Else
                        hprint("Brak Ascendentu w znaku kardynalnym lub zmiennym:", graph)
                    End If
                End If
                ' Zeroing nl on the no-interval path makes sure the blank separator line below is
                ' printed in "Elekcja" mode.
                nl = 0
            End If
            If nl = 0 AndAlso odkryj = "Elekcja" Then hprint("", graph)
        End If

        ' The summary appended below joins wyraz1 and wyraz2, which are not assigned in these
        ' steps, with the wyraz3 chosen here.
        przedział()

        If syt = 1 Then
            If bm < 90 - ekl Then
                wyraz3 = " Księżyc jest we Lwie lub Wadze, a Asc nie w znakach zmiennych i Baranie."
            Else
                wyraz3 = " Księżyc jest we Lwie lub Wadze."
            End If
        ElseIf syt = 2 Then
            wyraz3 = " Ascendent jest w Baranie lub Skorpionie."
        ElseIf (syt = 3 Or syt = 4) And optKupno.Checked Or syt = 5 Then
            wyraz3 = " Ascendent jest w znaku stałym."
        ElseIf (syt = 3 Or syt = 4) And optKupno.Checked = False Then
            wyraz3 = " Asc jest w znaku kardynalnym lub zmiennym."
        ElseIf optBaran.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Barana"
        ElseIf optByk.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Byka"
        ElseIf optBliźnięta.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Bliźniąt"
        ElseIf optRak.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Raka"
        ElseIf optLew.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Lwa"
        ElseIf optPanna.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Panny"
        ElseIf optWaga.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Wagi"
        ElseIf optSkorpion.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Skorpiona"
        ElseIf optStrzelec.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Strzelca"
        ElseIf optKoziorożec.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Koziorożca"
        ElseIf optWodnik.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Wodnika"
        ElseIf optRyby.Checked Then
            wyraz3 = "Księżyc przebywa w znaku Ryb"
        End If

        If ele > 0 Then
            If odkryj = "elekcja" Then
                ' Str adds a leading space for a non-negative number, so ele = 3 produces "
                ' Znaleziono 3" with no extra spacing needed.
                txtAnaliza.Text = txtAnaliza.Text + " Znaleziono" + Str(ele) + wyraz1 + " czasu, w" + wyraz2 + wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
        Else
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text + " Nie znaleziono" + wyraz1 + " czasu, w" + wyraz2 + wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
            ' Only syt 7 and above continue with no intervals; every smaller syt ends the search
            ' here with "elekoniec".
            If syt < 7 Then elewyraz = "elekoniec" : Exit Sub
        End If
        ' ZmienEleCD runs for syt 7 whether or not intervals were found.
        If syt = 7 Then
            ZmienEleCD()
        End If

        ' badajPrzedziały reads the count from jk and leaves its own count in ik, which is copied
        ' back so that elewynik and the test below see the filtered number.
        jk = ele : badajPrzedziały() : ele = ik
        elewynik()

        If ele = 0 Then
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text + " Brak wynikowego przedziału czasu, w którym Księżyc jest we Lwie lub Wadze, a Asc nie w zn.zm.i nie w Baranie." & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec" : Exit Sub
        End If
        ' This line is reached only when intervals survive badajPrzedziały and elewynik.
        chk7.CheckState = CheckState.Checked : chk7.Refresh() : Refresh()

    End Sub

    ''' <summary>
    ''' Keeps only the times found by four horizon scans, selected by ipoz values 1, 2, 4 and 7. The
    ''' first scan's result is held in elcprim/eldprim with its count in ele, and each later scan is
    ''' followed by sublimujPrzedziały.
    ''' </summary>
    Private Sub elektor8(ByVal graph As Graphics)
        'sprawdza przebywanie Świateł i Benefików nad horyzontem
        Dim j As Short
        chk8.CheckState = CheckState.Indeterminate
        elekrok = 8 : lek = 0
        wyraz3 = " światła i benefiki są nad horyzontem."
        ' The seven *1bior values are reloaded from the matching *pam values before every
        ' badajHoryzont call, so all four scans start from the same stored state.
        j1bior = jdpam : d1bior = dpam : m1bior = mpam : y1bior = ypam : g1bior = gpam : f1bior = fpam
        s1bior = scpam : jk = 0 : ipoz = 1
        badajHoryzont()
        ' The first scan's jk intervals are moved into elcprim/eldprim, and elc/eld are zeroed so
        ' that the next scan fills them from scratch.
        For j = 1 To jk
            elcprim(j) = elc(j) : elc(j) = 0
            eldprim(j) = eld(j) : eld(j) = 0
        Next j : ele = jk
        j1bior = jdpam : d1bior = dpam : m1bior = mpam : y1bior = ypam : g1bior = gpam : f1bior = fpam
        s1bior = scpam : jk = 0 : ipoz = 2
        badajHoryzont()
        sublimujPrzedziały()
        j1bior = jdpam : d1bior = dpam : m1bior = mpam : y1bior = ypam : g1bior = gpam : f1bior = fpam
        s1bior = scpam
        ' Clearing the previous scan's jk entries and resetting jk keeps old intervals out of the
        ' next scan's results.
        For j = 1 To jk
            elc(j) = 0 : eld(j) = 0
        Next j : jk = 0 : ipoz = 4
        badajHoryzont()
        sublimujPrzedziały()
        j1bior = jdpam : d1bior = dpam : m1bior = mpam : y1bior = ypam : g1bior = gpam : f1bior = fpam
        s1bior = scpam
        For j = 1 To jk
            elc(j) = 0 : eld(j) = 0
        Next j : jk = 0 : ipoz = 7
        badajHoryzont()
        sublimujPrzedziały()
        ' After the last merge, the ele kept intervals are copied back from elcprim/eldprim into
        ' elc/eld, where the sorting and joining routines work on them.
        For j = 1 To ele
            elc(j) = elcprim(j) : eld(j) = eldprim(j)
        Next j
        porządkujPrzedziały()
        łączPrzedziały()
        ' In this no-result branch, any odkryj other than "Elekcja" writes to both txtKolko and
        ' txtAnaliza.
        If ele = 0 Then
            If odkryj = "Elekcja" Then
                hprint("Brak Świateł i benefików nad horyzontem.", graph) : hprint("", graph)
            Else
                txtKolko.Text = txtKolko.Text + " Brak Świateł i benefików nad horyzontem." & vbCrLf
                txtKolko.Refresh()
                txtAnaliza.Text = txtAnaliza.Text + " Nie znaleziono" + wyraz1 + " czasu, w" + wyraz2 + wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec" : Exit Sub
        End If

        If odkryj = "elekcja" Then
            txtKolko.Text = txtKolko.Text + Space(6) & "Światła i benefiki nad horyzontem :" & vbCrLf
            txtKolko.Refresh()
        Else
            hprint("Światła i benefiki nad horyzontem:", graph)
            hprint("", graph)
        End If

        przedział()
        If odkryj = "elekcja" Then
            txtAnaliza.Text = txtAnaliza.Text + " Znaleziono" + Str(ele) + wyraz1 + " czasu, w" + wyraz2 + " światła i benefiki są nad horyzontem." & vbCrLf
            txtAnaliza.Refresh()
        End If
        drukujPrzedziały(graph)
        ' As in step 7, gFlag = 0 returns to the menu before badajPrzedziały and the Checked state
        ' are reached.
        If gFlag = 0 Then wczytajMenu(0) : Exit Sub

        If nl = 0 And odkryj = "Elekcja" Then hprint("", graph)

        ' The count handoff is the same as in step 7: jk goes in, ik comes back as the new ele.
        jk = ele : badajPrzedziały() : ele = ik
        elewynik()
        If ele = 0 Then
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text + " Brak wynikowego przedziału czasu, w którym światła i benefiki są nad horyzontem." & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec" : Exit Sub
        End If
        chk8.CheckState = CheckState.Checked : chk8.Refresh() : Refresh()

    End Sub

    ''' <summary>
    ''' Filters the intervals carried over in ela/elb by repeated badajKąty passes. There is one
    ''' pass for syt 2, 4, 6 and above, two for syt 1, three for syt 5 and five for syt 3, which
    ''' matches the number of planets named in each heading.
    ''' </summary>
    Private Sub elektor9(ByVal graph As Graphics)
        'sprawdza pozycje Marsa, Saturna, Uranu, Neptuna i Plutona
        Dim j As Short
        chk9.CheckState = CheckState.Indeterminate
        elekrok = 9 : lek = 0
        ' The step starts from the ele intervals stored in ela/elb, not from what step 8 left in
        ' elc/eld.
        For j = 1 To ele
            elc(j) = ela(j) : eld(j) = elb(j)
        Next j
        nr = 0 : badajKąty(nr)
        ' Only syt 1, 3 and 5 run the extra passes and merging. Every other syt keeps the single
        ' nr = 0 result in elc/eld, and ele is left unchanged.
        If syt = 1 Or syt = 3 Or syt = 5 Then
            ' After each badajKąty call, lk is copied into jk before sublimujPrzedziały runs.
            jk = lk
            ' The nr = 0 result is saved as the starting kept set for the merges that follow.
            For j = 1 To ele
                elcprim(j) = elc(j) : eldprim(j) = eld(j)
            Next j
            ' ele is saved in li and restored after badajKąty, so the kept count survives the call
            ' before sublimujPrzedziały combines the new pass with it.
            li = ele : nr = 1 : badajKąty(nr) : jk = lk : ele = li : sublimujPrzedziały()
            If syt = 3 Or syt = 5 Then
                li = ele : nr = 2 : badajKąty(nr) : jk = lk : ele = li : sublimujPrzedziały()
            End If
            If syt = 3 Then
                li = ele : nr = 3 : badajKąty(nr) : jk = lk : ele = li : sublimujPrzedziały()
                li = ele : nr = 4 : badajKąty(nr) : jk = lk : ele = li : sublimujPrzedziały()
            End If
            ' The merged set is copied back from elcprim/eldprim for sorting and joining, just as
            ' at the end of step 8.
            For j = 1 To ele
                elc(j) = elcprim(j) : eld(j) = eldprim(j)
            Next j
            porządkujPrzedziały()
            łączPrzedziały()
        End If

        ' Only syt 1, 3, 5 and 6 have a heading text, so syt 2 and 4 print their intervals with no
        ' heading.
        If ele > 0 Then
            If syt = 1 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text + Space(3) & "Saturn i Uran nie w domach kątowych :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Saturn i Uran nie w domach kątowych w wynikowym przedziale:", graph)
                End If
            ElseIf syt = 3 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text + "Mars, Saturn, Uran, Neptun i Pluton nie w domach kątowych :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Mars, Saturn, Uran, Neptun i Pluton nie w domach kątowych w wynikowym przedziale:", graph)
                End If
            ElseIf syt = 5 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text + "Mars ,Saturn i Uran nie w domach kątowych :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Mars, Saturn i Uran nie w domach kątowych w wynikowym przedziale:", graph)
                End If
            ElseIf syt = 6 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text + Space(6) & "Saturn nie w domach kątowych :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Saturn nie w domach kątowych w wynikowym przedziale:", graph)
                End If
            End If
            If odkryj = "Elekcja" Then hprint("", graph)

            drukujPrzedziały(graph)
            If gFlag = 0 Then wczytajMenu(0) : Exit Sub
        Else

            ' The failure messages cover syt 1, 2, 3, 5 and 6; syt 4 prints nothing here, apart
            ' from the blank line below.
            nl = 0
            If syt < 3 Or syt = 6 Then
                If odkryj = "Elekcja" Then
                    hprint("Saturn przebywa w domach kątowych w wynikowym przedziale.", graph)
                Else
                    txtKolko.Text = txtKolko.Text + " Saturn w domach kątowych."
                    txtKolko.Refresh()
                End If
            ElseIf syt = 3 Then
                If odkryj = "Elekcja" Then
                    hprint("Mars, Saturn, Uran, Neptun lub Pluton przebywają w domach kątowych w wynikowym przedziale.", graph)
                Else
                    txtKolko.Text = txtKolko.Text + " Mars, Saturn, Uran, Neptun lub Pluton w domach kątowych."
                    txtKolko.Refresh()
                End If
            ElseIf syt = 5 Then
                If odkryj = "Elekcja" Then
                    hprint("Mars, Saturn lub Uran przebywają w domach kątowych w wynikowym przedziale.", graph)
                Else
                    txtKolko.Text = txtKolko.Text + " Mars, Saturn lub Uran w domach kątowych."
                    txtKolko.Refresh()
                End If
            End If
        End If
        If nl = 0 And odkryj = "Elekcja" Then hprint("", graph)

        przedział()

        ' Every syt except 3 and 5 receives the Saturn-only summary wording.
        If syt < 3 Or syt = 4 Or syt >= 6 Then
            wyraz3 = " Saturn nie przebywa w domach kątowych."
        ElseIf syt = 3 Then
            wyraz3 = " Mars, Saturn, Uran, Neptun i Pluton nie przebywają w dom.kąt."
        ElseIf syt = 5 Then
            wyraz3 = " Mars, Saturn i Uran nie przebywają w domach kątowych."
        End If

        If ele > 0 Then
            If odkryj = "elekcja" Then
                ' Unlike steps 7 and 8, this summary also includes wyraz0 before wyraz1.
                txtAnaliza.Text = txtAnaliza.Text + " Znaleziono" + Str(ele) + wyraz0 + wyraz1 + " czasu, w" + wyraz2 + wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
        Else
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text + " Brak wynikowego przedziału czasu, w" + wyraz2 + wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec" : Exit Sub
        End If
        ' If nothing remains after this second filtering, the step ends with "elekoniec" and chk9
        ' stays Indeterminate.
        jk = ele : badajPrzedziały() : ele = ik
        elewynik()
        If ele = 0 Then
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text + " Brak wynikowego przedziału czasu, w którym" + wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec" : Exit Sub
        End If
        ' chk9 is set to Checked only when badajPrzedziały and elewynik leave at least one
        ' interval.
        chk9.CheckState = CheckState.Checked : chk9.Refresh() : Refresh()

    End Sub

End Class
