' Runs two elective steps, 10 and 11, that each narrow a list of candidate time intervals held in
' the form's shared arrays ela/elb (bounds) with count ele, under a case selector syt. A step
' either runs a search (SzukajAspekty and SzukajPrzedziały, or SzukajIngresy) followed by
' badajKąty passes, or sweeps each interval with badajSiłęAsc and collects the passing
' sub-intervals into elc/eld. Results are sorted and merged, then shown through hprint or appended
' to txtKolko and txtAnaliza depending on odkryj. The step's checkbox goes Indeterminate on entry
' and becomes Checked only when the method runs to its end, so the early exits leave it
' Indeterminate.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    '        *   ELE-COND     *
    '       ****************

    Private pwo As Integer

    Private Sub elektor10(ByVal graph As Graphics)
        '     Harmonijne aspekty władcy Asc do władcy Dsc
        '   i benefików z osią Asc-Dsc

        chk10.CheckState = CheckState.Indeterminate    'Przyjęto za wzór procedurę obsługi natalnego nr 23.
        elekrok = 10
        lek = 0

        ' Every case except 2 and 4 makes a fresh search. wynikujPrzedziały runs between saving
        ' and restoring ela/elb, so both the search result and the wynikujPrzedziały result
        ' survive.
        If syt <> 2 And syt <> 4 Then
            If optKątowe.Checked = True Then
                SzukajAspekty()
                SzukajPrzedziały()
            Else
                SzukajIngresy()
            End If

            ' Saves the ik search bounds. lk remembers that count, and jk receives the incoming
            ' ele before the call.
            For i As Short = 1 To ik
                elaprim(i) = ela(i)
                elbprim(i) = elb(i)
            Next

            lk = ik
            jk = ele

            wynikujPrzedziały()

            ' Whatever wynikujPrzedziały leaves in the first ik slots of ela/elb becomes the
            ' working list elc/eld, and its count is moved into ele just below.
            For i As Short = 1 To ik
                elc(i) = ela(i)
                eld(i) = elb(i)
            Next

            ' Puts back the saved search bounds over lk entries (lk was set to ik before the
            ' call), and ik is then restored to that same count.
            For i As Short = 1 To lk
                ela(i) = elaprim(i)
                elb(i) = elbprim(i)
            Next

            ele = ik
            ik = lk
        End If

        ' lk is reset so the badajKąty calls below start counting from zero.
        lk = 0
        If ele > 0 And syt <> 2 And syt <> 4 Then
            nr = 0
            badajKąty(nr)

            ' For syt 1 the count after pass 0 is kept in num1, so later passes can measure how
            ' many entries each one adds.
            If syt = 1 Then
                jk = lk
                num1 = lk
            ElseIf syt = 6 Then
                ' For syt 6 the pass-0 result is sorted and merged, then copied to elep/elek. lk
                ' is set to ele so later code sees the merged count.
                porządkujPrzedziały()
                łączPrzedziały()
                jk = ele
                'zapamiętać przedziały
                For i As Short = 1 To ele
                    elep(i) = elc(i)
                    elek(i) = eld(i)
                Next
                lk = ele
            End If

            ' syt 7 runs passes 1 to 3 on top of pass 0, accumulating in the same arrays.
            If syt = 7 Then
                nr = 1
                badajKąty(nr)
                nr = 2
                badajKąty(nr)
                nr = 3
                badajKąty(nr)
            End If
        ElseIf syt = 1 Then
            ' With no intervals, num1 must still be zeroed, because the syt 1 block below
            ' subtracts it from lk.
            num1 = 0
        End If

        'syt =1
        If syt = 1 Then
            ' jk takes the growth of lk across each pass. Example: if lk is 3 after pass 0 and 5
            ' after pass 1, jk becomes 2 and num1 becomes 5; then lk of 6 after pass 2 gives jk =
            ' 1.
            nr = 1
            badajKąty(nr)
            jk = lk - num1
            num1 = lk
            nr = 2
            badajKąty(nr)
            jk = lk - num1
            'syt =2
        ElseIf syt = 2 Then
            ' Case 2 sets the globals the chart routines read, then scans each interval from
            ' ela(i) to elb(i) with badajSiłęAsc. It uses byl (previous reading) and jest (current
            ' reading) to detect edges, and aspefem stays True only for the duration of the scan.
            lw = "f"
            tw = 6
            pw = 12
            ekon = 0
            aw = "2"
            bw = "anelek"
            aspefem = True
            lk = 0

            ' byl is reset for each interval, so a condition already true at the first sample
            ' opens a result interval exactly at ela(i).
            For i As Short = 1 To ele
                jd = ela(i)

                'W kolejnej linii pierwsza zmienna inicjalizowana na nowo za każdym razem.
                byl = 0 : jest = 0
                nr = 0
                n = 1

                Do
                    If unic = 1 Then dete()
                    datakal(4)
                    ObliczDomy()
                    domy("anelek")
                    pozycje("pozy")
                    badajSiłęAsc()

                    ' Rising edge: a new result interval starts at the current jd. Because byl
                    ' starts at zero, a falling edge can only follow a rising edge within the same
                    ' interval, so lk is at least 1 when eld(lk) is written.
                    If byl <= 0 And jest > 0 Then
                        lk = lk + 1
                        elc(lk) = jd
                        nr = 1
                    ElseIf byl > 0 And jest <= 0 Then
                        ' Falling edge: the interval ends one step of 1/1440 (one minute if jd
                        ' counts days) before the sample where the condition failed. The next two
                        ' lines bring jd back to that failing sample.
                        eld(lk) = jd - (1 / 1440)
                        jd = eld(lk)
                        jd = eld(lk) + (1 / 1440)
                        nr = 2
                    End If

                    byl = jest
                    ' ObliczSkokAsc supplies the step z2, and jd advances by z2/1440. The loop
                    ' ends as soon as jd passes elb(i), and the body always runs at least once.
                    ObliczSkokAsc()
                    jd = jd + (z2 / 1440)
                Loop Until jd > elb(i)

                ' An interval still open when the scan ends is closed at elb(i). Example: with
                ' bounds 100.0 to 100.5 and the condition true from 100.1 onward, the result is
                ' 100.1 to 100.5.
                If nr = 1 Then
                    eld(lk) = elb(i)
                    jd = eld(lk)
                End If
            Next

            ele = lk
            aspefem = False

        ElseIf syt = 4 Or syt = 6 Then
            ' Cases 4 and 6 run badajKąty for k = 1 to 10; for case 6 this follows the pass-0 run
            ' above.
            For k As Byte = 1 To 10
                badajKąty(k)
            Next
        End If

        ' Case 2 produces its intervals in scan order from the sweep, so only the other cases go
        ' through sorting and merging.
        If syt <> 2 Then
            porządkujPrzedziały()
            łączPrzedziały()
        Else
            ele = lk
        End If

        przedział()
        elewynik()

        ' The header and summary text depend on syt. When odkryj is "elekcja" the text goes to
        ' txtKolko and txtAnaliza; any other value prints through hprint on graph.
        If ele > 0 Then
            If syt = 1 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & _
                    "Harmonijne aspekty władcy Asc do władcy Dsc i benefików z osią Asc-Dsc :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Harmonijne aspekty władcy Asc do władcy Dsc i benefików z osią Asc-Dsc w wynikowym przedziale:", graph)
                    hprint("", graph)
                End If

            ElseIf syt = 2 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & _
                     " Władca Asc silniejszy od władcy Dsc :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Władca Ascendentu silniejszy od władcy Descendentu w wynikowym przedziale:", graph)
                    hprint("", graph)
                End If

            ElseIf syt = 3 Or syt = 5 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & _
                     " Harmonijne aspekty władcy Asc z władcą 4 domu :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Harmonijne aspekty władcy Asc z władcą 4 domu w wynikowym przedziale:", graph)
                    hprint("", graph)
                End If

            ElseIf syt = 4 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & _
                     " Harmonijne aspekty władców 2 i 3 domu do Asc. :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Harmonijne aspekty władcy 2 i 3 domu do Ascendentu w wynikowym przedziale:", graph)
                    hprint("", graph)
                End If

            ElseIf syt = 6 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & _
                    "Harmonijne aspekty władcy Asc z władcą MC lub władca MC na MC :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Harmonijne aspekty władcy Asc z władcą MC lub władca MC na MC w wynikowym przedziale:", graph)
                    hprint("", graph)
                End If

            ElseIf syt = 7 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & _
                     "Harmonijne aspekty do władcy Asc lub władcy 8 domu :" & vbCrLf
                    txtKolko.Refresh()
                Else
                    hprint("Harmonijne aspekty do władcy Ascendentu lub władcy 8 domu w wynikowym przedziale:", graph)
                    hprint("", graph)
                End If
            End If

            drukujPrzedziały(graph)

            ' gFlag = 0 returns to the menu before the summary, before the write-back and before
            ' the checkbox is ticked.
            If gFlag = 0 Then
                wczytajMenu(0)
                Exit Sub
            End If

            If syt = 1 Then
                wyraz3 = _
                " są harmonijne aspekty władcy Asc do władcy Dsc i benefików z osią Asc-Dsc."
            ElseIf syt = 2 Then
                wyraz3 = _
                " władca Asc jest silniejszy od władcy Dsc."
            ElseIf syt = 3 Or syt = 5 Then
                wyraz3 = _
                " są harmonijne aspekty władcy Asc z władcą 4 domu."
            ElseIf syt = 4 Then
                wyraz3 = _
                " są harmonijne aspekty władcy 2 i 3 domu do Asc."
            ElseIf syt = 6 Then
                wyraz3 = _
                " są harmonijne aspekty władcy Asc z władcą MC lub władca MC na MC."
            ElseIf syt = 7 Then
                wyraz3 = _
                " są harmonijne aspekty do władcy Asc lub władcy 8 domu."
            End If

            ' wyraz0, wyraz1 and wyraz2 are shared text fragments not set in this method. Str puts
            ' a leading space before a non-negative count.
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text & _
                " Znaleziono" & Str(ele) & wyraz0 & wyraz1 & " czasu, w" & _
                wyraz2 & wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If

        Else
            ' In this branch the test is against "Elekcja": that value prints through hprint,
            ' while any other value writes to txtKolko and txtAnaliza.
            If syt = 1 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów władcy Asc do władcy Dsc i benefików do osi Asc-Dsc w wynikowym przedziale.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak harmonijnych aspektów władcy Asc do władcy Dsc i benefików z osią Asc-Dsc."
                    txtKolko.Refresh()
                    txtAnaliza.Text = txtAnaliza.Text & _
                    " Brak wynikowego przedziału czasu, w którym są harmonijne aspekty władcy Asc-Dsc i benefików z osią Asc-Dsc." & vbCrLf
                    txtAnaliza.Refresh()
                End If

            ElseIf syt = 2 Then
                If odkryj = "Elekcja" Then
                    hprint("Władca Ascendentu słabszy od władcy Descendentu w wynikowym przedziale.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                     " Władca Asc słabszy od władcy Dsc."
                    txtKolko.Refresh()
                    txtAnaliza.Text = txtAnaliza.Text & _
                    " Brak wynikowego przedziału czasu, w którym władca Asc jest silniejszy od władcy Dsc." & vbCrLf
                    txtAnaliza.Refresh()
                End If

            ElseIf syt = 3 Or syt = 5 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów władcy Ascendentu z władcą 4 domu.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak harmonijnych aspektów władcy Asc z władcą 4 domu."
                    txtKolko.Refresh()
                    txtAnaliza.Text = txtAnaliza.Text & _
                    " Brak wynikowego przedziału czasu, w którym są harmonijne aspekty władcy Asc z władcą 4 domu." & vbCrLf
                    txtAnaliza.Refresh()
                End If

            ElseIf syt = 4 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów władcy 2 i 3 domu do Asc.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak harmonijnych aspektów władców 2 i 3 domu do Asc."
                    txtKolko.Refresh()
                    txtAnaliza.Text = txtAnaliza.Text & _
                    " Brak wynikowego przedziału czasu, w którym są harmonijne aspekty władców 2 i 3 domu do Asc." & vbCrLf
                    txtAnaliza.Refresh()
                End If

            ElseIf syt = 6 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów władcy Asc z władcą MC lub władcy MC na MC.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak harmonijnych aspektów władcy Asc z władcy MC lub władca MC na MC."
                    txtKolko.Refresh()
                    txtAnaliza.Text = txtAnaliza.Text & _
                    " Brak wynikowego przedziału czasu, w którym są harmonijne aspekty władcy Asc z władcą MC lub władca MC na MC." & vbCrLf
                    txtAnaliza.Refresh()
                End If

            ElseIf syt = 7 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów do władcy Asc lub władcy 8 domu.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak harmonijnych aspektów do władcy Asc lub władcy 8 domu."
                    txtKolko.Refresh()
                    txtAnaliza.Text = txtAnaliza.Text & _
                    " Brak wynikowego przedziału czasu, w którym są harmonijne aspekty do władcy Asc lub władcy 8 domu." & vbCrLf
                    txtAnaliza.Refresh()
                End If
            End If

            If odkryj = "Elekcja" Then
                hprint("", graph)
            End If

            ' The method returns with elewyraz set to "elekoniec", without the write-back of
            ' elc/eld into ela/elb below.
            elewyraz = "elekoniec"
            Exit Sub
        End If

        If nl = 0 And odkryj = "Elekcja" Then
            hprint("", graph)
        End If

        ' The result list elc/eld becomes the new ela/elb, so the next step narrows this step's
        ' intervals; elewynik then runs again on them.
        For i As Short = 1 To ele
            ela(i) = elc(i)
            elb(i) = eld(i)
        Next

        elewynik()

        chk10.CheckState = CheckState.Checked    'Analogia do obsługi procedury natalnej nr 23.
        chk10.Refresh()
        Refresh()
    End Sub

    ''' <summary>
    ''' Follows the same pattern for step 11: it sets tw, pw, pew or pwo per syt, then searches,
    ''' runs badajKąty passes or the minute scan, reports, and hands the surviving count to
    ''' badajPrzedziały.
    ''' </summary>
    Private Sub elektor11(ByVal graph As Graphics)
        '   Aplikacyjne aspekty Saturna i negatywne aspekty Urana (malefiki planet personalnych)
        '   do Słońca lub do planety władającej operacją

        chk11.CheckState = CheckState.Indeterminate
        elekrok = 11
        lek = 0

        'syt =1
        If syt = 1 Then
            ' Each case first announces itself in txtKolko when odkryj is "elekcja", and sets the
            ' globals tw, pw and pew used by the later passes.
            If odkryj = "elekcja" Then
                txtKolko.Text = txtKolko.Text & Space(5) & _
                "Negatywne aspekty Saturna i Urana :" & vbCrLf
                txtKolko.Refresh()
            End If
            tw = 6
            pw = 12
            'syt =2
        ElseIf syt = 2 Then
            If odkryj = "elekcja" Then
                txtKolko.Text = txtKolko.Text & Space(12) & _
                "Saturn w domu 12 :" & vbCrLf
                txtKolko.Refresh()
            End If
            tw = 2
            pw = 1
            pew = 8
            'syt =3
        ElseIf syt = 3 Then
            If odkryj = "elekcja" Then
                txtKolko.Text = txtKolko.Text & Space(3) & _
                "Harmonijne aspekty władcy 4 domu :" & vbCrLf
                txtKolko.Refresh()
            End If
            tw = 6
            pw = 12
            'syt =4
        ElseIf syt = 4 Then
            If odkryj = "elekcja" Then
                txtKolko.Text = txtKolko.Text & _
                " Władca Asc silniejszy od władcy Dsc :" & vbCrLf
                txtKolko.Refresh()
            End If
            'syt =6
        ElseIf syt = 6 Then
            If odkryj = "elekcja" Then
                txtKolko.Text = txtKolko.Text & Space(12) & _
                "Słońce w domu 10 :" & vbCrLf
                txtKolko.Refresh()
            End If
            tw = 2
            pw = 1
            pew = 1
            'syt =7
        ElseIf syt = 7 Then
            If odkryj = "elekcja" Then
                txtKolko.Text = txtKolko.Text & _
               "Harmonijne aspekty Jowisza lub planety władającej operacją :" & vbCrLf
                txtKolko.Refresh()
            End If
            tw = 6
            ' A checked Boolean counts as -1 in this arithmetic. So optByk gives 12 when
            ' optPojedyncze is checked and 4 otherwise, optPanna gives 6 or 3, optSkorpion gives 1
            ' or 11 depending on optTradycyjne, optWodnik gives 8 or 9, and optRyby gives 7 or 10.
            ' With no button selected, pwo keeps its previous value.
            If optBaran.Checked = True Then
                pwo = 5
            ElseIf optByk.Checked = True Then
                pwo = 4 - 8 * optPojedyncze.Checked
            ElseIf optBliźnięta.Checked = True Then
                pwo = 3
            ElseIf optRak.Checked = True Then
                pwo = 2
            ElseIf optLew.Checked = True Then
                pwo = 1
            ElseIf optPanna.Checked = True Then
                pwo = 3 - 3 * optPojedyncze.Checked
            ElseIf optWaga.Checked = True Then
                pwo = 4
            ElseIf optSkorpion.Checked = True Then
                pwo = 11 + 10 * optTradycyjne.Checked
            ElseIf optStrzelec.Checked = True Then
                pwo = 7
            ElseIf optKoziorożec.Checked = True Then
                pwo = 8
            ElseIf optWodnik.Checked = True Then
                pwo = 9 + optTradycyjne.Checked
            ElseIf optRyby.Checked = True Then
                pwo = 10 + 3 * optTradycyjne.Checked
            End If
        End If

        ' Cases 1, 3 and 7 start from a new search. When intervals are found, cases 1 and 7 are
        ' tidied at once with eliminujPunktoweCD, sorting and merging, while case 3 waits until
        ' its badajKąty passes have run.
        If syt = 1 Or syt = 3 Or syt = 7 Then
            If optKątowe.Checked = True Then
                SzukajAspekty()
                SzukajPrzedziały()
            Else
                SzukajIngresy()
            End If
            If ele > 0 And syt <> 3 Then
                eliminujPunktoweCD()
                porządkujPrzedziały()
                łączPrzedziały()
            End If
        End If

        ' Cases 2 and 6 call badajKąty with whatever nr holds on entry, so nr must already be set
        ' before this step runs.
        If (syt = 2 Or syt = 6) Then
            badajKąty(nr)
            'syt =3
        ElseIf syt = 3 And ele > 0 Then
            nr = 0
            badajKąty(nr)
            nr = 1
            badajKąty(nr)

            If ele > 0 Then
                eliminujPunktoweCD()
                porządkujPrzedziały()
                łączPrzedziały()
            End If
            'syt =4
        ElseIf syt = 4 Then
            ' Same scan as case 2 of elektor10, but each edge date is also formatted with
            ' datakal(5) and datybiez and appended to txtKolko as "start - end" lines.
            lw = "f"
            tw = 6
            pw = 12
            ekon = 0
            aw = "2"
            bw = "anelek"
            aspefem = True
            lk = 0

            For i As Short = 1 To ele
                jd = ela(i)
                byl = 0 : jest = 0
                nr = 0
                n = 1

                Do
                    If unic = 1 Then dete()
                    datakal(4)
                    ObliczDomy()
                    domy("anelek")
                    pozycje("pozy")
                    badajSiłęAsc()

                    If byl <= 0 And jest > 0 Then
                        lk = lk + 1
                        elc(lk) = jd
                        If unic = 1 Then dete()
                        datakal(5)
                        datybiez()
                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text & " " & _
                            databiez & " - "
                        End If
                        nr = 1
                    ElseIf byl > 0 And jest <= 0 Then
                        ' jd is moved to the end moment so that datakal(5) formats that date, then
                        ' set one step later again after printing.
                        eld(lk) = jd - (1 / 1440)
                        jd = eld(lk)
                        If unic = 1 Then dete()
                        datakal(5)
                        datybiez()
                        If odkryj = "elekcja" Then
                            txtKolko.Text = txtKolko.Text & _
                             databiez & vbCrLf
                            txtKolko.Refresh()
                        End If
                        jd = eld(lk) + (1 / 1440)
                        nr = 2
                    End If

                    byl = jest
                    ObliczSkokAsc()
                    jd = jd + (z2 / 1440)
                Loop Until jd > elb(i)

                ' An interval still open at elb(i) is closed there, and its end date completes the
                ' "start - " text written at the rising edge.
                If nr = 1 Then
                    eld(lk) = elb(i)
                    jd = eld(lk)
                    If unic = 1 Then dete()
                    datakal(5)
                    datybiez()
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text & _
                         databiez & vbCrLf
                        txtKolko.Refresh()
                    End If
                End If
            Next

            ' ele now counts the sub-intervals found, and aspefem is cleared once every interval
            ' has been scanned.
            ele = lk
            aspefem = False
        End If

        przedział()

        ' With no intervals, each case reports its own message and sets wyraz for the txtAnaliza
        ' line. Cases above 2 stop here, while cases 1 and 2 go on to elewynik and the final
        ' count.
        If ele = 0 Then
            If syt = 1 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak aplikacyjnych aspektów Saturna i negatywnych aspektów Urana do świateł.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak aplikacyjnych aspektów Saturna i negatywnych aspektów Urana do świateł"
                    txtKolko.Refresh()
                End If
                wyraz = "są aplikacyjne aspekty Saturna i negatywne aspekty Urana do świateł."

            ElseIf syt = 2 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak Saturna w domu 12 w wynikowym przedziale czasu.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & "     Saturn nie przebywa w domu 12."
                    txtKolko.Refresh()
                End If
                wyraz = "Saturn przebywa w domu 12."

            ElseIf syt = 3 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów władcy 4 domu.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " Brak harmonijnych aspektów władcy 4 domu."
                    txtKolko.Refresh()
                End If
                wyraz = "są harmonijne aspekty władcy 4 domu."

            ElseIf syt = 4 Then
                If odkryj = "Elekcja" Then
                    hprint("Władca Ascendentu słabszy od władcy Descendentu w wynikowym przedziale.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                     " Władca Asc słabszy od władcy Dsc."
                    txtKolko.Refresh()
                End If
                wyraz = "władca Asc jest silniejszy od władcy Dsc."

            ElseIf syt = 6 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak Słońca w domu 10 w wynikowym przedziale czasu.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & "     Słońce nie przebywa w domu 10."
                    txtKolko.Refresh()
                End If
                wyraz = "Słońce przebywa w domu 10."

            ElseIf syt = 7 Then
                If odkryj = "Elekcja" Then
                    hprint("Brak harmonijnych aspektów do Jowisza lub do planety władającej operacją w wynikowym przedziale czasu.", graph)
                Else
                    txtKolko.Text = txtKolko.Text & _
                    " brak." & vbCrLf
                    txtKolko.Refresh()
                End If
                wyraz = _
                "są harmonijne aspekty Jowisza lub planety władającej operacją."
            End If

            If odkryj = "Elekcja" Then
                hprint("", graph)
            Else
                txtAnaliza.Text = txtAnaliza.Text & _
                " Nie znaleziono przedziału czasu, w którym " & wyraz & vbCrLf
                txtAnaliza.Refresh()
            End If

            ' Cases 1 and 2 skip this exit, so they still reach elewynik, the ele = ik assignment
            ' and the check mark.
            If syt > 2 Then
                Exit Sub
            End If

        Else
            If odkryj = "Elekcja" Then
                If syt = 1 Then
                    hprint("Aspekty aplikacyjne Saturna i negatywne aspekty Urana " & _
                        "do świateł:", graph)
                ElseIf syt = 2 Then
                    hprint("Saturn w domu 12 w wynikowym przedziale:", graph)
                ElseIf syt = 3 Then
                    hprint("Harmonijne aspekty władcy 4 domu:", graph)
                ElseIf syt = 4 Then
                    hprint("Silniejsza pozycja władcy Ascendentu niż Descendentu w wynikowym przedziale:", graph)
                ElseIf syt = 6 Then
                    hprint("Słońce w domu 10 w wynikowym przedziale:", graph)
                ElseIf syt = 7 Then
                    hprint("Harmonijne aspekty do Jowisza lub do planety władającej " & _
                    "operacją:", graph)
                End If
                hprint("", graph)
            End If

            ' drukujPrzedziały prints before gFlag is checked; gFlag = 0 returns to the menu with
            ' the box still Indeterminate.
            drukujPrzedziały(graph)

            If gFlag = 0 Then
                wczytajMenu(0)
                Exit Sub
            End If

            If nl = 0 And odkryj = "Elekcja" Then
                hprint("", graph)
            End If

            ' ZmienEleCD runs only for cases 1 and 2, before przedział is repeated. Their summary
            ' text in wyraz3 is phrased as an absence, while the other cases state presence.
            If syt < 3 Then ZmienEleCD()

            przedział()

            If syt = 1 Then
                wyraz3 = " nie ma aplikacyjnych aspektów Saturna i " & _
                   "negatywnych aspektów Urana do świateł."
            ElseIf syt = 2 Then
                wyraz3 = " Saturn nie przebywa w domu 12."
            ElseIf syt = 3 Then
                wyraz3 = " są harmonijne aspekty władcy 4 domu."
            ElseIf syt = 4 Then
                wyraz3 = " władca Asc jest silniejszy od władcy Dsc."
            ElseIf syt = 6 Then
                wyraz3 = " Słońce przebywa w domu 10."
            ElseIf syt = 7 Then
                wyraz3 = " są harmonijne aspekty Jowisza i planety " & _
                   "władającej operacją."
            End If

            ' jk receives the interval count before badajPrzedziały runs. When nothing remains, ik
            ' is zeroed, so ele also becomes zero after elewynik.
            If ele > 0 Then
                If odkryj = "elekcja" Then
                    txtAnaliza.Text = txtAnaliza.Text & _
                   " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & _
                     wyraz2 & wyraz3 & vbCrLf
                    txtAnaliza.Refresh()
                End If
                jk = ele
                badajPrzedziały()
            Else
                ik = 0
            End If
        End If

        elewynik()

        ' ele is taken from ik after elewynik, so ik is the count handed on to the next step. Zero
        ' adds the "Brak wynikowego przedziału" line when odkryj is "elekcja".
        ele = ik
        If ele = 0 Then
            If syt = 1 Then
                wyraz = " nie ma aplikacyjnych aspektów Saturna i " & _
                  "negatywnych aspektów Urana do świateł."
            ElseIf syt = 2 Then
                wyraz = " Saturn nie przebywa w domu 12."
            ElseIf syt = 3 Then
                wyraz = " są harmonijne aspekty władcy 4 domu."
            ElseIf syt = 4 Then
                wyraz = " władca Asc jest silniejszy od władcy Dsc."
            ElseIf syt = 6 Then
                wyraz = " Słońce przebywa w domu 10."
            ElseIf syt = 7 Then
                wyraz = " są harmonijne aspekty Jowisza i planety " & _
                  "władającej operacją."
            End If
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text & _
                   " Brak wynikowego przedziału czasu, w którym " & _
                   wyraz & vbCrLf
            End If
        End If

        ' Reached only when no early exit was taken, which includes cases 1 and 2 with an empty
        ' result.
        chk11.CheckState = CheckState.Checked
        chk11.Refresh()
        Refresh()
    End Sub


End Class
