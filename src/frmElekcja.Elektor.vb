' Runs the elective-time search on the form. elektor starts from the intervals in which, per its
' messages, the Moon is not void of course. It then passes them through each filter step whose
' checkbox is both checked and enabled, and finally prints the surviving start–end intervals. Each
' step rebuilds its own candidates from ele = 0, hands their count to badajPrzedziały in jk, and
' takes the new running count back from ik. A step that leaves nothing sets elewyraz to
' "elekoniec", so elektor jumps to l4 and skips the remaining steps; output goes to hprint or to
' the text boxes depending on odkryj.
Imports System.Drawing.Drawing2D
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stop flag shared by the filter steps: a step sets it to "elekoniec" when no interval is
    ''' left, and elektor tests it after each step to decide whether to jump to l4.
    ''' </summary>
    Dim elewyraz As String
    ''' <summary>
    ''' Cleared to 0 before every elemoduł pass in elektor2.
    ''' </summary>
    Dim byl As Short

    ''' <summary>
    ''' Order matters here: the interval arrays and ele must be filled before any filter step runs,
    ''' because each step narrows whatever count and arrays the previous one left. Exits early, with
    ''' the menu reloaded, if the user declines to continue when the printed page fills.
    ''' </summary>
    Public Sub elektor(ByVal graph As System.Drawing.Graphics)
        Dim i As Short

        ' Repaint first so the form is current before the wait cursor appears and the long search
        ' starts.
        Me.Refresh()
        Me.Cursor = Cursors.WaitCursor
        ' A "elekoniec" left from a previous run would otherwise make elektor jump to l4 even
        ' after the first enabled step succeeds.
        elewyraz = Nothing
        lek = 0

        If ele = 0 Then 'Jeśli nie ma biegu jałowego
            If odkryj = "Elekcja" Then
                hSize(8.5)
                hlocate(7, 1)
                hprint("Brak biegu jałowego Księżyca.", graph)
            End If
            nl = 0
            With Me
                .txtKolko.Text = Space(6) & "Brak biegu jałowego Księżyca." & vbCrLf
            End With
            ' With no void-of-course period at all, the whole range becomes one interval from
            ' jdpam to jd3, so later steps still have an interval to narrow.
            ele = 1 : ela(1) = jdpam : elb(1) = jd3
        Else 'Inaczej
            ZmienEleAB()
            ' For positive np this reduces np to (np - 1) mod 3. Because CShort(True) is -1, nl
            ' then becomes 0 when that remainder is above 0 and 1 when it is 0. For example, np =
            ' 5 gives np = 1 and nl = 0, while np = 4 gives np = 0 and nl = 1. With nl = 0 the
            ' next line prints an empty hprint.
            np = np - 1 - 3 * Int((np - 1) / 3)
            nl = 1 + CShort(np > 0)
        End If
        If nl = 0 And odkryj = "Elekcja" Then hprint("", graph)

        ' ik is set to the current count here and again at l4, matching how every filter step
        ' reads its result count back from ik.
        ik = ele 'Dodane
        przedział()
        elewynik()

        ' With no interval the whole filter chain is skipped.
        If ele > 0 Then
            If odkryj = "elekcja" Then
                txtAnaliza.Text = " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & wyraz2 & " Księżyc nie jest w biegu jałowym." & vbCrLf
            End If
        Else
            If odkryj = "elekcja" Then
                txtAnaliza.Text = " Nie znaleziono" & wyraz1 & " czasu, w" & wyraz2 & " Księżyc nie jest w biegu jałowym." & vbCrLf
            End If
            GoTo l4 'nie biegnie jałowo
        End If

        ' Marks the first stage as done before the optional filters start.
        Me.chk0.Checked = True : Me.chk0.Refresh() : Me.Refresh()

        ' A filter runs only if its box is both checked and enabled, so a ticked but disabled box
        ' is skipped. After each call, the stop flag decides whether the later filters run.
        If Me.chk1.Checked = True And Me.chk1.Enabled = True Then
            elektor1(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'falująca zero
        End If

        If Me.chk2.Checked = True And Me.chk2.Enabled = True Then
            elektor2(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'wartościowe i wywyższone Mars
        End If

        If Me.chk3.Checked = True And Me.chk3.Enabled = True Then
            elektor3(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'aspekty harmonijne małżeńskie
        End If

        If Me.chk4.Checked = True And Me.chk4.Enabled = True Then
            elektor4(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Rumieńce wenusjańskie
        End If

        If Me.chk5.Checked = True And Me.chk5.Enabled = True Then
            elektor5(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Retro-wstecz
        End If

        If Me.chk6.Checked = True And Me.chk6.Enabled = True Then
            elektor6(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Księżyc w X
        End If

        If Me.chk7.Checked = True And Me.chk7.Enabled = True Then
            elektor7(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Słońce w X
        End If

        If Me.chk8.Checked = True And Me.chk8.Enabled = True Then
            elektor8(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Venus cap tail
        End If

        If Me.chk9.Checked = True And Me.chk9.Enabled = True Then
            elektor9(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Mars infortuny
        End If

        If Me.chk10.Checked = True And Me.chk10.Enabled = True Then
            elektor10(graph)
            If elewyraz = "elekoniec" Then GoTo l4  'Mars cap tail
        End If

        ' Last filter: no stop check is needed, since l4 follows directly.
        If Me.chk11.Checked = True And Me.chk11.Enabled = True Then
            elektor11(graph)
        End If

' Common end for both a full chain and an early stop; ele holds whatever the last step that ran
' left behind.
l4:
        ik = ele 'zmieniło się
        elewynik()
        ' Each step sets elekrok to its own number when it starts; 12 marks the chain as finished,
        ' and it is set back to 0 further down if nothing survived.
        elekrok = 12
        ' wyraz3 names the activity for syt 1 to 7 in the headings. For syt 3, 4 and 7, optKupno
        ' picks between the two wordings.
        If syt = 1 Then
            wyraz3 = "zawarcia małżeństwa"
        ElseIf syt = 2 Then
            wyraz3 = "załatwienia spraw sądowych"
        ElseIf syt = 3 Then
            If Me.optKupno.Checked = True Then
                wyraz3 = "kupna domu"
            Else
                'sprzedaży domu
                wyraz3 = "sprzedaży domu"
            End If
        ElseIf syt = 4 Then
            If Me.optKupno.Checked = True Then
                wyraz3 = "kupna auta"
            Else
                wyraz3 = "sprzedaży auta"
            End If
        ElseIf syt = 5 Then
            wyraz3 = "dokonania przeprowadzki"
        ElseIf syt = 6 Then
            wyraz3 = "rozpoczęcia działalności gospodarczej"
        ElseIf syt = 7 Then
            If Me.optKupno.Checked = True Then
                wyraz3 = "wykonania operacji chirurgicznej"
            Else
                wyraz3 = "wykonania operacji kosmetycznej"
            End If
        End If

        If ele = 0 Then
            If odkryj = "Elekcja" Then
                kredka(12)
                hprint("Brak okresów czasu dogodnych do " & wyraz3 & ".", graph)
                kredka(16)
                txtCzas.Text = " 0 d  0 h  0 m"
            Else
                txtKolko.Text = txtKolko.Text & Space(6) & " Brak wynikowych przedziałów czasu"
                txtKolko.Refresh()
            End If
        Else 'jeśli ele>0
            If odkryj = "Elekcja" Then
                kredka(12)
                hprint("Okresy czasu dogodne do " & wyraz3 & " : ", graph)
                hprint("", graph)
            Else
                txtKolko.Text = txtKolko.Text & Space(6) & "Wynikowe przedziały czasu :" & vbCrLf
                txtKolko.Refresh()
            End If
        End If
        ' jd is loaded first from ela(i) and then from elb(i). dete runs only when unic is 1, and
        ' datakal(5) with datybiez fill databiez for printing each end.
        For i = 1 To ele 'drukuj wszystkie elekcje
            If i = 1 And odkryj <> "Elekcja" Then txtKolko.Refresh()
            jd = ela(i)
            If unic = 1 Then dete()
            datakal(5) : datybiez()
            If odkryj = "Elekcja" Then
                ' Places three intervals per row. (i - 1) mod 3 picks column 0, 1 or 2, and the
                ' column pitch is 31, or 28 when orient And Not drukuj is True, since CShort(True)
                ' is -1. For example, i = 5 gives column 1 and x = 1.5 + 31 = 32.5.
                hlocate(wiersz, 1.5 + (31 + 3 * CShort(orient And Not drukuj)) * (i - 1 - 3 * Int((i - 1) / 3)))
                hprint(databiez, graph)
                hprint("- ", graph)
            Else
                txtKolko.Text = txtKolko.Text & " " & databiez & " - "
            End If
            jd = elb(i)
            If unic = 1 Then dete()
            datakal(5) : datybiez()
            If odkryj = "Elekcja" Then
                hprint(databiez, graph)
                ' i - 3 * Int((i - 1) / 3) equals ((i - 1) mod 3) + 1, which is 3 on every third
                ' interval; i = 6 gives 6 - 3 = 3, so the row is ended there.
                If i - 3 * Int((i - 1) / 3) = 3 Then
                    hprint("", graph)
                    ' Past row 165 the continuation menu is shown and getstring waits for the
                    ' user. gFlag 0 restores the menu and exits without the closing summary.
                    ' Otherwise the font is reset for the next page and gFlag becomes 2.
                    If wiersz > 165 Then
                        frmAstrolog.mnuKontynuacja.Visible = True
                        menuShow()
                        getstring()
                        If gFlag = 0 Then
                            wczytajMenu(0) : frmMenuHide() : Exit Sub
                        Else
                            frmAstrolog.mnuKontynuacja.Visible = False
                            AktForm = 1
                            hName("Arial") : hSize(9)
                            gFlag = 2
                        End If
                    End If
                End If
            Else
                txtKolko.Text = txtKolko.Text & databiez & vbCrLf
                txtKolko.Refresh()
            End If
        Next i

        przedział()
        If odkryj = "elekcja" Then
            If ele = 0 Then
                With Me
                    .txtAnaliza.Text = .txtAnaliza.Text & " Ostatecznie nie znaleziono" & wyraz1 &
                                            " czasu," & wyraz & wyraz3 & "." & vbCrLf
                    .txtAnaliza.Refresh()
                    .txtCzas.Text = " 0 d  0 h  0 m"
                End With
            Else
                With Me
                    .txtAnaliza.Text = .txtAnaliza.Text & " Ostatecznie znaleziono" & Str(ele) & wyraz1 &
                                            " czasu," & wyraz & wyraz3 & "." & vbCrLf
                    .txtAnaliza.Refresh()
                End With
            End If
        Else
            fontStyl = FontStyle.Regular : kredka(16)
        End If

        ' cmdNastępny follows optOkres. cmdWybór is enabled, and elka records the count, only when
        ' at least one interval survived.
        If Me.optOkres.Checked = True Then
            Me.cmdNastępny.Enabled = True
        Else
            Me.cmdNastępny.Enabled = False
        End If
        Me.cmdHoroskop.Enabled = True
        If ele > 0 Then
            Me.cmdWybór.Enabled = True
            elka = ele
        Else
            elekrok = 0
        End If
        ' Resets the shared selection state and restores d, m and y from dp, mp and yp, so the
        ' next run starts from the saved values.
        aw = "8" : horoskop = "pusty"
        lw = "f" : aw = "8" : bw = "anelek"
        np = 0 : d = dp : m = mp : y = yp : ow = 1
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' First filter step; per its messages it keeps intervals in which the Moon's phase waxes,
    ''' using elemoduł with the parameters set just before. It shows the pattern the other steps
    ''' share: box Indeterminate, fresh candidates from ele = 0, "elekoniec" when none are found,
    ''' then jk into badajPrzedziały and the count back from ik.
    ''' </summary>
    Private Sub elektor1(ByVal graph As System.Drawing.Graphics)

        ' Indeterminate shows the step is running. It becomes Checked only on success, so a step
        ' that stopped the chain stays Indeterminate.
        chk1.CheckState = CheckState.Indeterminate
        elekrok = 1
        lek = 0

        lw = "f" : aw = "4" : bw = "anelek"
        kszu = 1 : lszu = 2 : tw = 1 : pew = 2
        ' Starting from 0 makes the count reflect only this step's candidates.
        ele = 0
        elemoduł(graph)
        przedział()
        If ele > 0 Then
            txtAnaliza.Text = txtAnaliza.Text & " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & wyraz2 & " faza Księżyca wzrasta." & vbCrLf
            txtAnaliza.Refresh()
        Else
            txtAnaliza.Text = txtAnaliza.Text & " Nie znaleziono" & wyraz1 & " czasu, w" & wyraz2 & " faza Księżyca wzrasta." & vbCrLf
            txtAnaliza.Refresh()
            elewyraz = "elekoniec"
            Exit Sub
        End If
        ' After badajPrzedziały, ele takes the value of ik, which elewynik and the next step then
        ' work with.
        jk = ele
        badajPrzedziały()
        ele = ik
        elewynik()
        ' Candidates existed but none survived against the earlier result, so the chain stops here
        ' too.
        If ele = 0 Then
            txtAnaliza.Text = txtAnaliza.Text & " Brak wynikowego przedziału czasu, w którym faza Księżyca wzrasta." & vbCrLf
            txtAnaliza.Refresh()
            elewyraz = "elekoniec"
            Exit Sub
        End If

        chk1.CheckState = CheckState.Checked
        chk1.Refresh()
        Refresh()

    End Sub

    ''' <summary>
    ''' Second filter step; which criterion it searches depends on syt. syt 2 builds its list
    ''' through elemoduł and badajKąty passes, and syt 3 through one elemoduł pass. The other
    ''' situations use the aspect or ingress search below. Each ends with the usual heading, summary
    ''' and combination through badajPrzedziały.
    ''' </summary>
    Private Sub elektor2(ByVal graph As System.Drawing.Graphics)
        'wartościowe lub wywyższeone Mars

        Dim i As Short

        chk2.CheckState = CheckState.Indeterminate
        elekrok = 2
        lek = 0

        lw = "f" : bw = "anelek"

        If syt = 1 Then  'Aspekty harmonijne małżeńskie (Uran w Ri2-5-6 L2-9 D Wenus Dm Jowisz - sekstyle)
            ele = 0 : tw = 6
        ElseIf syt = 2 Then  'Spory sądowe (Słońce w  R5-6 Wyw. Mars D2-8-12, D L Jowisz, Gliczb Ri1+3, Gliczb L2 lub Lb levani)
            aw = "5" : ele = 0
            ' First pass over Mars with lp 1. The second pass (lp 2) uses Pluto unless
            ' optTradycyjne is checked, in which case Mars is run again.
            wybierzPlanete(5) : kszu = 5 : nr = 0 : byl = 0 : lp = 1 'mars
            If optTradycyjne.Checked = False Then
                txtKolko.Text = txtKolko.Text & "Mars i Pluton we władztwie lub wywyższeniu w znakach i domach:" & Chr(13) & Chr(10)
            Else
                txtKolko.Text = txtKolko.Text & "Mars we władztwie lub wywyższeniu w znakach i domach:" & Chr(13) & Chr(10)
            End If
            elemoduł(graph)
            If optTradycyjne.Checked = False Then
                wybierzPlanete(11) : kszu = 11 'pluton
                nr = 0 : byl = 0 : lp = 2
                elemoduł(graph)
            Else
                wybierzPlanete(5) : kszu = 5
                nr = 0 : byl = 0 : lp = 2
                elemoduł(graph)
            End If
            ' Sorting and merging is done only in non-traditional mode, where the two passes come
            ' from different planets.
            If ele > 1 Then
                If optTradycyjne.Checked = False Then
                    porządkujPrzedziały() : łączPrzedziały()
                End If
            End If
            'unie korzystnych przedziałów marsa i plutona
            ik1 = ele
            ' The list is saved in elcprim/eldprim before ZmienEleCD and badajKąty and copied back
            ' after them, keeping it intact across those calls.
            For i = 1 To ele
                elcprim(i) = elc(i) : eldprim(i) = eld(i)
            Next i
            ZmienEleCD() : lk = 0
            ' lk is zeroed before badajKąty runs for nr 0 and 1; its value afterwards is the
            ' number of entries taken from elep/elek.
            nr = 0 : badajKąty(nr)  ' L2 ->nr=0  'badaj Mars na kątach
            nr = 1 : badajKąty(nr)  ' Lb -> nr=1 'badaj Mars na kątach
            For i = 1 To ik1
                elc(i) = elcprim(i) : eld(i) = eldprim(i)
            Next i
            ' Appends the angle results after the saved list. With ik1 = 3 and lk = 2, ele becomes
            ' 5, and elc(4) and elc(5) come from elep(1) and elep(2).
            ele = ik1 + lk
            For i = ik1 + 1 To ele
                elc(i) = elep(i - ik1) : eld(i) = elek(i - ik1)
            Next i
            If ele > 0 Then
                porządkujPrzedziały() : łączPrzedziały()
                jk = ele : wyświetlPrzedziały()
            End If
            'sumy sum
            For i = 1 To ele
                elcprim(i) = elc(i) : eldprim(i) = eld(i)
            Next i
            ' ik1 and elcprim/eldprim now hold the merged first-phase list for the
            ' sublimujPrzedziały call below.
            ik1 = ele
            If ele > 0 Then 'dok., od If ele>0 w pierwszej petli
                ' The second phase runs only when the first found something. Passes lp 3 and 4 use
                ' the same planet choice as before, and the label naming fall or exile is written
                ' between them.
                ele = 0 : wybierzPlanete(5) : kszu = 5
                nr = 0 : byl = 0 : lp = 3
                elemoduł(graph)
                If optTradycyjne.Checked = False Then
                    wybierzPlanete(11) : kszu = 11
                    If odkryj = "elekcja" Then txtKolko.Text = txtKolko.Text & "Mars i Pluton w upadku lub na wygnaniu w znakach i domach:" & Chr(13) & Chr(10)
                Else
                    wybierzPlanete(5) : kszu = 5
                    If odkryj = "elekcja" Then txtKolko.Text = txtKolko.Text & "Mars w upadku lub na wygnaniu w znakach i domach:" & Chr(13) & Chr(10)
                End If
                nr = 0 : byl = 0 : lp = 4
                elemoduł(graph)
                'ile mamy elekcji to bedziemy juz podmieniac
                If ele > 1 Then
                    If optTradycyjne.Checked = False Then
                        porządkujPrzedziały() : łączPrzedziały()
                    End If
                End If
                'unie korzystnych przedziałów marsa i plutona
                ik2 = ele
                ' Same save and restore as in the first phase, using the separate
                ' elceprim/eldeprim arrays so the first-phase copy is not overwritten.
                For i = 1 To ele 'przgotowac tablice na sprawdzenie tranzytów
                    elceprim(i) = elc(i) : eldeprim(i) = eld(i)
                Next i
                ZmienEleCD() : lk = 0
                nr = 2 : badajKąty(nr)  'badaj Mars na kątach
                nr = 3 : badajKąty(nr)  'badaj Mars na kątach
                For i = 1 To ik2
                    elc(i) = elceprim(i) : eld(i) = eldeprim(i)
                Next i
                ele = ik2 + lk
                For i = ik2 + 1 To ele
                    elc(i) = elep(i - ik2) : eld(i) = elek(i - ik2)
                Next i
                If ele > 0 Then
                    porządkujPrzedziały() : łączPrzedziały()
                    jk = ele : wyświetlPrzedziały()
                    ZmienEleCD()
                    ' sublimujPrzedziały is called with jk holding the second-phase count and ele
                    ' reset to ik1; afterwards, entries 1 to ele of elc/eld are refilled from
                    ' elcprim/eldprim.
                    jk = ele : ele = ik1 : sublimujPrzedziały()
                    For i = 1 To ele : elc(i) = elcprim(i) : eld(i) = eldprim(i) : Next i
                End If
            End If
        ElseIf syt = 3 Then  'Kupno domu (Słońce we wzrastającym Księżycu w Ryb5-9 L3-8-11 D Księżyc D L Wenus, Gliczb Ri1-3)
            ' syt 3 needs only one elemoduł pass, and it skips the aspect search below.
            aw = "5"
            tw = 1 : pw = 1 : pew = 2 : kszu = 2 : nr = 0
            ele = 0 : byl = 0
            elemoduł(graph)
        ElseIf syt = 6 Then  'Otwarcie zakładu pracy (Wenus, Merkury, Słońce w  R1-4-10 Wyw. L1-4-10 D Mars D L Jowisz, Gliczb w L9 lub Lb caput)
            ele = 0 : tw = 6
        ElseIf syt = 7 Then  'zabieg chirurgiczny (Słońce we wzrastającym Księżycu w R5 Wyw. L1-8-10-12 D2-6-8 D1 L1 lub Lb levani)
            ele = 0 : tw = 6
        End If
        ' Runs for every syt other than 2 and 3. optKątowe chooses between the aspect search
        ' (SzukajAspekty, then SzukajPrzedziały) and the ingress search, and eliminujPunktoweCD
        ' runs only when something was found.
        If syt < 2 Or syt > 3 Then
            If optKątowe.Checked = True Then
                SzukajAspekty()  'kopia liniowy, kątowy
                SzukajPrzedziały()  'kopia liniowy, kątowy
            Else
                SzukajIngresy()  'kopia liniowy, kątowy
            End If
            If ele > 0 Then eliminujPunktoweCD()
        End If

        If ele > 0 Then 'udało się

            If syt = 1 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & Space(5) & "Harmonijne aspekty małżeńskie :" & vbCrLf
                Else
                    hprint("Harmonijne aspekty małżeńskie:", graph)
                End If
            ElseIf syt = 2 Then 'Słońce w  R5-6 Wyw. Mars D2-8-12, D L Jowisz, Gliczb Ri1+3, Gliczb L2 lub Lb lev 
                If optTradycyjne.Checked = False Then
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text & Space(6) & "Silna pozycja Marsa i Plutona :" & vbCrLf
                    Else
                        hprint("Silna pozycja Marsa i Plutona:", graph)
                    End If
                Else
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text & Space(12) & "Silna pozycja Marsa :" & vbCrLf
                    Else
                        hprint("Silna pozycja Marsa:", graph)
                    End If
                End If
            ElseIf syt = 3 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & Space(6) & "Księżyc w Byku lub Raku :" & vbCrLf
                Else
                    hprint("Księżyc w Byku lub Raku:", graph)
                End If
            ElseIf syt = 6 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & "Trygon lub sekstyl Słońca z Jowiszem lub Saturnem :" & vbCrLf
                Else
                    hprint("Trygon lub sekstyl Słońca z Jowiszem lub Saturnem:", graph)
                End If
            ElseIf syt = 7 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & Space(6) & "Harmonijne aspekty solarne :" & vbCrLf
                Else
                    hprint("Harmonijne aspekty solarne:", graph)
                End If
            End If
            If odkryj = "Elekcja" Then hprint("", graph)
            ' Sorted and merged before printing for every syt.
            porządkujPrzedziały() : łączPrzedziały()
            drukujPrzedziały(graph)

            ' gFlag 0 ends the step here after reloading the menu, without setting elewyraz or
            ' marking chk2.
            If gFlag = 0 Then wczytajMenu(0) : Exit Sub

        Else   'Brak takich aspektów...

            If syt = 1 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & "Brak harmonijnych aspektów małżeńskich." & vbCrLf
                Else
                    hprint("Brak harmonijnych aspektów małżeńskich.", graph)
                End If
            ElseIf syt = 2 Then
                If optTradycyjne.Checked = False Then
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text & "Brak silnej pozycji Marsa i Plutona." & vbCrLf
                    Else
                        hprint("Brak silnej pozycji Marsa i Plutona.", graph)
                    End If
                Else
                    If odkryj = "elekcja" Then
                        txtKolko.Text = txtKolko.Text & Space(5) & "Brak silnej pozycji Marsa." & vbCrLf
                    Else
                        hprint("Brak silnej pozycji Marsa.", graph)
                    End If
                End If
            ElseIf syt = 3 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & "Księżyc nie przebywa w Byku lub Raku." & vbCrLf
                Else
                    hprint("Księżyc nie przebywa w Byku lub Raku.", graph)
                End If
            ElseIf syt = 6 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & "Brak trygonu lub sekstylu Słońca z Jowiszem lub Saturnem." & vbCrLf
                Else
                    hprint("Brak trygonu Słońca z Jowiszem lub Saturnem.", graph)
                End If
            ElseIf syt = 7 Then
                If odkryj = "elekcja" Then
                    txtKolko.Text = txtKolko.Text & "Brak harmonijnych aspektów solarnych." & vbCrLf
                Else
                    hprint("Brak harmonijnych aspektów solarnych.", graph)
                End If
            End If
            ' nl 0 makes the line below end the current graphics line.
            nl = 0 'brak pożądanego aspektu
        End If
        If nl = 0 And odkryj = "Elekcja" Then hprint("", graph)

        przedział()
        ' wyraz3 is reused as the phrase completing the summary sentences below.
        If syt = 1 Then
            wyraz3 = " są harmonijne aspekty małżeńskie."
        ElseIf syt = 2 Then
            If optTradycyjne.Checked = False Then
                wyraz3 = " jest silna pozycja Marsa i Plutona."
            Else
                wyraz3 = " jest silna pozycja Marsa."
            End If
        ElseIf syt = 3 Then
            wyraz3 = " Księżyc przebywa w Byku lub Raku."
        ElseIf syt = 6 Then
            wyraz3 = " jest trygon lub sekstyl Słońca z Jowiszem lub Saturnem."
        ElseIf syt = 7 Then
            wyraz3 = " są harmonijne aspekty solarne"
        End If

        If ele > 0 Then
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text & " Znaleziono" & Str(ele) & wyraz1 &
                       " czasu, w" & wyraz2 & wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
        Else
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text & " Nie znaleziono" & wyraz1 &
                                        " czasu, w" & wyraz2 & wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec"
            Exit Sub
        End If
        ' Same combination as in elektor1: the count goes in through jk and comes back from ik.
        jk = ele : badajPrzedziały() : ele = ik : elewynik()
        If ele = 0 Then
            If odkryj = "elekcja" Then
                txtAnaliza.Text = txtAnaliza.Text & " Brak wynikowego przedziału czasu, w którym" & wyraz3 & vbCrLf
                txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec"
            Exit Sub
        End If
        chk2.CheckState = CheckState.Checked : chk2.Refresh() : Refresh()

    End Sub

End Class
