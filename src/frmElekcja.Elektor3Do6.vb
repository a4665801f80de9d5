' Runs the third to sixth steps of the election (elekcja) analysis. The conditions searched are,
' in order: a solar or lunar eclipse, the Moon weakened by sign, negative applying aspects of the
' Moon, and retrogradation of the planets chosen by syt. Each step marks its checkbox
' indeterminate, sets elekrok and lek, and collects intervals in the shared elc/eld arrays with
' their count in ele. Those intervals go to the txtKolko/txtAnaliza boxes or to graph via hprint,
' depending on odkryj. ZmienEleCD, przedział and badajPrzedziały then work on them, and elewynik
' follows. Setting elewyraz to "elekoniec" or taking the gFlag = 0 exit leaves the checkbox
' unchecked.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Eclipse step: gathers eclipse moments from two zacma passes, turns each into an interval and
    ''' hands the intervals on.
    ''' </summary>
    Private Sub elektor3(ByVal graph As Graphics)

        chk3.CheckState = CheckState.Indeterminate
        elekrok = 3
        lek = 0

        ZacznijErekcje()
        sc = "0"
        lw = "f"
        ' lp is zeroed only here, so eclipses from the aw = "6" pass and the aw = "7" pass land in
        ' one list and lp counts both.
        lp = 0
        aw = "6"
        Call zacma("zacmakont", graph)

        ZacznijErekcje()
        sc = "0"
        aw = "7"
        Call zacma("zacmakont", graph)

        If lp > 0 Then
            If odkryj = "elekcja" Then
                Me.txtKolko.Text = Me.txtKolko.Text & Space(5) & "Zaćmienie Słońca lub Księżyca :" & vbNewLine
                Me.txtKolko.Refresh()
            Else
                hprint("Zaćmienie Słońca lub Księżyca:", graph)
                hprint("", graph)
            End If
        Else
            nl = 0
            If odkryj = "elekcja" Then
                Me.txtKolko.Text = Me.txtKolko.Text & Space(3) & "Brak zaćmienia Słońca lub Księżyca." & vbNewLine
                Me.txtKolko.Refresh()
            Else
                hprint("Brak zaćmienia Słońca lub Księżyca.", graph)
            End If
        End If

        For j As Short = 1 To lp
            ' Each eclipse first gets a window of half a day either side, clipped to jdpam..jd3;
            ' pazac = 100.3 gives elc = 99.8 and eld = 100.8, unless jdpam or jd3 cut it.
            elc(j) = pazac(j) - 0.5
            If elc(j) < jdpam Then elc(j) = jdpam
            eld(j) = pazac(j) + 0.5
            If eld(j) > jd3 Then eld(j) = jd3
            ' jd goes through dete (when unic = 1), datakal(4), SprawdzStrefe(1), datajul, uni and
            ' gdwa before it is read back, so the second window starts from the jd those calls
            ' leave.
            jd = pazac(j)
            If unic = 1 Then dete()
            datakal(4)
            g = 0 : f = 0 : zmiana = "n"
            SprawdzStrefe(1)
            datajul()
            uni()
            gdwa()
            elep(j) = jd : elek(j) = jd + 1
            If elep(j) < jdpam Then elep(j) = jdpam
            If elek(j) > jd3 Then elek(j) = jd3
            ' The final interval is the union of both windows; with elc = 99.8, eld = 100.8 and a
            ' jd of 99.5, elep = 99.5 and elek = 100.5 widen elc to 99.5 while eld stays 100.8.
            If elep(j) < elc(j) Then elc(j) = elep(j)
            If elek(j) > eld(j) Then eld(j) = elek(j)
        Next j
        ele = lp : porządkujPrzedziały() : Call drukujPrzedziały(graph)
        ' When gFlag is zero after printing, the menu is reloaded and the step ends without
        ' touching chk3 or elewyraz.
        If gFlag = 0 Then wczytajMenu(0) : Exit Sub
        ele = lp
        ' nl is zeroed only in the no-eclipse branch; otherwise the value left by drukujPrzedziały
        ' decides the extra blank line.
        If nl = 0 AndAlso odkryj = "Elekcja" Then hprint("", graph)
        If ele = 0 Then
            If odkryj = "elekcja" Then
                Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Brak zaćmienia Słońca lub Księżyca." & vbNewLine
                Me.txtAnaliza.Refresh()
            End If
        Else
            ' After ZmienEleCD the messages report intervals with no eclipse influence, and the
            ' count reported is the ele that ZmienEleCD and przedział leave.
            ZmienEleCD()
            If ele > 0 Then
                Call przedział()
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & wyraz2 & " nie ma wpływu zaćmienia Słońca lub Księżyca." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
                jk = ele
                Call badajPrzedziały()
            Else
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Nie znaleziono przedziału czasu, w którym nie ma wpływu zaćmienia Słońca lub Księżyca." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
                elewyraz = "elekoniec"
                Exit Sub
            End If
        End If
        ' The count passed to elewynik is taken from ik, not from the ele used above.
        ele = ik
        elewynik()
        If ele = 0 Then
            Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Brak wynikowego przedziału czasu, w którym nie ma wpływu zaćmienia Słońca lub Księżyca." & vbNewLine
            Me.txtAnaliza.Refresh()
            elewyraz = "elekoniec"
            Exit Sub
        End If
        chk3.CheckState = CheckState.Checked
        chk3.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Step for the Moon weakened by sign: shared search parameters are set, then elemoduł fills
    ''' the intervals.
    ''' </summary>
    Private Sub elektor4(ByVal graph As Graphics)

        chk4.CheckState = CheckState.Indeterminate
        elekrok = 4
        lek = 0
        lw = "f"
        aw = "5"
        bw = "anelek"
        tw = 1
        pw = 1
        pew = 2
        kszu = 2 : lszu = 1
        ' nr, ele and byl are zeroed so the count tested after elemoduł can come only from that
        ' call.
        nr = 0
        ele = 0
        byl = 0
        elemoduł(graph) : If ele = 0 Then
            Call przedział()
            If odkryj = "elekcja" Then
                Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Nie znaleziono" & wyraz1 & " czasu, w" & wyraz2 & " Księżyc jest zodiakalnie osłabiony." & vbNewLine
                Me.txtAnaliza.Refresh()
                Me.txtKolko.Text = Me.txtKolko.Text & "Księżyc nie jest zodiakalnie osłabiony" & vbNewLine
                Me.txtKolko.Refresh()
            End If
        Else
            Call porządkujPrzedziały()
            If odkryj = "Elekcja" Then
                For i As Short = 1 To ele
                    ' Intervals are printed three to a row: (i - 1) mod 3 picks the column, so i =
                    ' 5 lands in column 1 at 1.5 plus one column width.
                    hlocate(wiersz, 1.5 + (31 + 3 * (orient And Not drukuj)) * (i - 1 - 3 * Int((i - 1) / 3)))
                    jd = elc(i)
                    If unic = 1 Then Call dete()
                    datakal(5) : datybiez()
                    hprint(databiez, graph) : hprint("- ", graph)
                    jd = eld(i) : If unic = 1 Then dete()
                    datakal(5) : datybiez() : hprint(databiez, graph)
                    ' i - 3 * Int((i - 1) / 3) equals 3 for i = 3, 6, 9 …, so a line break follows
                    ' every third interval and nl = 1 stops a second break below.
                    If (i - 3 * Int((i - 1) / 3)) = 3 Then nl = 1 : hprint("", graph) Else nl = 0
                Next i
                If nl = 0 Then hprint("", graph)
            End If
            ' When no weakened intervals are found, only przedział runs before the common ending
            ' at ik and elewynik.
            ZmienEleCD()
            Call przedział()
            If ele > 0 Then
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & wyraz2 & " Księżyc nie jest zodiakalnie osłabiony." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
                jk = ele
                Call badajPrzedziały()
            Else
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Brak wynikowego przedziału czasu, w którym Księżyc nie jest zodiakalnie osłabiony." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
                elewyraz = "elekoniec"
                Exit Sub
            End If
        End If
        ele = ik
        elewynik()
        chk4.CheckState = CheckState.Checked
        chk4.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Step for negative applying aspects of the Moon, using the aspects from module 4.
    ''' </summary>
    Private Sub elektor5(ByVal graph As Graphics)

        chk5.CheckState = CheckState.Indeterminate
        elekrok = 5
        lek = 0
        tw = 6 : aw = "4" ' aspekty z modulu 4.
        ' optKątowe chooses between an aspect search followed by interval building and an ingress
        ' search; both leave their count in ele.
        If optKątowe.Checked = True Then
            SzukajAspekty() : SzukajPrzedziały()
        Else

            SzukajIngresy()

        End If
        If ele = 0 Then
            If odkryj = "elekcja" Then
                Me.txtKolko.Text = Me.txtKolko.Text & "Brak negatywnych aspektów aplikacyjnych Księżyca." & vbNewLine
                Me.txtKolko.Refresh()
                Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Nie znaleziono przedziału czasu, w" & wyraz2 & " Księżyc jest negatywnie aspektowany." & vbNewLine
                Me.txtAnaliza.Refresh()
            Else
                hprint("Brak negatywnych aspektów aplikacyjnych Księżyca.", graph)
                hprint("", graph)
            End If

        Else

            ' Point-like intervals are removed before sorting and merging, and ele is tested again
            ' because this can empty the list.
            eliminujPunktoweCD()

            porządkujPrzedziały() : łączPrzedziały()
            If ele > 0 Then
                If odkryj = "Elekcja" Then
                    hprint("Negatywne aspekty aplikacyjne Księżyca:", graph) : hprint("", graph)
                Else
                    Me.txtKolko.Text = Me.txtKolko.Text & "Negatywne aspekty aplikacyjne Księżyca :" & vbNewLine
                    Me.txtKolko.Refresh()
                End If
                ' Both statements after Then belong to the single-line If, so the exit only
                ' happens when gFlag is zero.
                drukujPrzedziały(graph) : If gFlag = 0 Then wczytajMenu(0) : Exit Sub
                łączPrzedziały()

                ZmienEleCD()
                If nl = 0 And odkryj = "Elekcja" Then hprint("", graph)
                Call przedział()
                If ele > 0 Then
                    If odkryj = "elekcja" Then
                        Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & wyraz2 & " Księżyc nie jest negatywnie aspektowany." & vbNewLine
                        Me.txtAnaliza.Refresh()
                    End If
                    jk = ele
                    Call badajPrzedziały()
                Else
                    If odkryj = "elekcja" Then
                        Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Nie znaleziono przedziału czasu, w" & wyraz2 & " Księżyc nie jest negatywnie aspektowany." & vbNewLine
                        Me.txtAnaliza.Refresh()
                        Me.txtKolko.Text = Me.txtKolko.Text & "Negatywne aspekty aplikacyjne Księżyca."
                        Me.txtKolko.Refresh()
                    End If
                    elewyraz = "elekoniec"
                    Exit Sub
                End If
            Else
                If odkryj = "Elekcja" Then
                    hprint("Brak negatywnych aspektów aplikacyjnych Księżyca.", graph)
                    hprint("", graph)
                Else
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Nie znaleziono" & wyraz1 & " czasu, w" & wyraz2 & " Księżyc nie jest negatywnie aspektowany." & vbNewLine
                    Me.txtAnaliza.Refresh()
                    Me.txtKolko.Text = Me.txtKolko.Text & "Brak negatywnych aspektów aplikacyjnych Księżyca."
                    Me.txtKolko.Refresh()
                End If
            End If
        End If
        ' As in the other steps, ik gives the count for elewynik, and a zero result ends the
        ' analysis with elewyraz = "elekoniec".
        ele = ik
        elewynik()
        If ele = 0 Then
            If odkryj = "elekcja" Then
                Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Brak wynikowego przedziału czasu, w którym Księżyc nie jest negatywnie aspektowany." & vbNewLine
                Me.txtAnaliza.Refresh()
            End If
            elewyraz = "elekoniec"
            Exit Sub
        End If
        chk5.CheckState = CheckState.Checked
        chk5.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Retrogradation step: for each planet index picked by syt, flags that single index in pewu
    ''' and collects its retrograde intervals, then for syt = 6 adds the intervals from the
    ''' ruler-of-MC loop.
    ''' </summary>
    Private Sub elektor6(ByVal graph As Graphics)

        chk6.CheckState = CheckState.Indeterminate
        elekrok = 6
        lek = 0
        pew = 0 : h2 = 0
        ' Only one branch does anything: for syt 4 or 7 with optKupno checked, h2 = 4 excludes
        ' index 4 from the loop below and from the wording of wyraz3.
        If syt <> 1 Then
            If syt = 2 Or (syt = 4 And optSprzedaż.Checked) Then
            ElseIf syt = 3 Or syt = 5 Then
            ElseIf (syt = 4 Or syt = 7) And optKupno.Checked Then
                h2 = 4
            ElseIf syt = 6 Then
            ElseIf syt = 7 And optSprzedaż.Checked Then
            End If
        End If
        verdat() : h3 = 0
        ' Booleans count as -1 here. The start is 4 for syt = 1 and 3 otherwise. The end is 3 for
        ' syt = 2, 4 for syt 1, 3, 5 and 6, and 5 for syt 4 and 7. Indices 3, 4 and 5 thus match
        ' the planets named in wyraz3 for the same syt.
        For i As Short = 3 - (syt = 1) To 3 - (syt = 1 Or syt = 3 Or syt = 5 Or syt = 6) - 2 * (syt = 4 Or syt = 7)
            If i <> h2 Then
                ZacznijErekcje() : czasgw()
                For k As Short = 1 To 12
                    pewu(k) = False
                Next k
                pewu(i) = True : pw = 1 : pew = i
                ' Positions are tabulated one day before jd, and jd is restored before the coarse
                ' search, which starts with jk and lk at zero.
                jd = jd - 1
                Call pozycjeTab("pozy")
                jd = jd + 1 : jk = 0 : lk = 0
                SzukajRetroZgrubnie(i)

                ' The fine search runs only when the coarse one found something in jk or lk, and
                ' h3 sums the interval counts over all indices.
                If jk > 0 Or lk > 0 Then
                    SzukajRetroDokładnie() : h3 = h3 + ele
                End If
            End If
        Next i
        If syt = 1 Then
            wyraz3 = "Wenus"
        ElseIf syt = 2 Then
            wyraz3 = "Merkurego"
        ElseIf syt = 3 Or syt = 5 Then
            wyraz3 = "Merkurego lub Wenus"
        ElseIf (syt = 4 Or syt = 7) And h2 = 4 Then
            wyraz3 = "Merkurego lub Marsa"
        ElseIf (syt = 4 Or syt = 7) And h2 = 0 Then
            wyraz3 = "Merkurego, Wenus lub Marsa"
        ElseIf syt = 6 Then : wyraz3 = "Merkurego, Wenus lub władcy MC" : End If
        ' syt = 6 is left out here because its MC loop below can still add intervals.
        If h3 = 0 And Not syt = 6 Then
            If odkryj = "Elekcja" Then
                hprint(("Brak retrogradacji " & wyraz3 & "."), graph)
                hprint("", graph)
            Else
                Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Brak retrogradacji " & wyraz3 & "." & vbNewLine
                Me.txtAnaliza.Refresh()
                ' The indent is 10 spaces when pw = 1, 3 when pw = 2, and none otherwise.
                Me.txtKolko.Text = Me.txtKolko.Text & Space(-3 * (pw = 2) - 10 * (pw = 1)) & " Brak retrogradacji " & wyraz3 & "." & vbNewLine
                Me.txtKolko.Refresh()
            End If
            ' With no retrogradation, ele takes ik and all twelve pewu flags are set again;
            ' elewynik is not called and chk6 is still checked.
            ele = ik
            For k As Short = 1 To 12
                pewu(k) = True
            Next k
        Else
            If syt = 6 Then
                For j As Short = 1 To h3
                    ' The intervals found so far are kept in elceprim/eldeprim, because the loop
                    ' below reuses elc/eld and elep/elek.
                    elceprim(j) = elc(j) : eldeprim(j) = eld(j)
                Next j
                ' The upper bound is 12, or 8 with optTradycyjne, or 11 with optPodwójne. The
                ' inner k loop runs twice when either of those is checked and once when neither
                ' is.
                For i As Short = 5 To 12 + 4 * optTradycyjne.Checked + optPodwójne.Checked
                    For k As Short = 1 To 1 - optTradycyjne.Checked - optPodwójne.Checked
                        ' Indices 6 and 12 are searched only when optPojedyncze is checked.
                        If ((i = 6 Or i = 12) And Not optPojedyncze.Checked) Then Exit For
                        ZacznijErekcje() : czasgw()
                        For l As Short = 1 To 12
                            pewu(l) = False
                        Next l
                        pewu(i) = True : pw = 1 : pew = i
                        jd = jd - 1
                        Call pozycjeTab("pozy")
                        jd = jd + 1 : jk = 0 : lk = 0
                        SzukajRetroZgrubnie(i)
                        If jk > 0 Or lk > 0 Then
                            SzukajRetroDokładnie() : nr = i - 5 : k2 = k
                            ' badajKąty receives nr = i - 5 and k2 = k. The lk intervals it leaves
                            ' in elep/elek are appended after the h3 already stored.
                            Call badajKąty(nr)
                            ele = lk
                            For l As Short = 1 To ele
                                elceprim(h3 + l) = elep(l) : eldeprim(h3 + l) = elek(l)
                            Next l
                            h3 = h3 + ele
                        End If
                    Next k
                Next i
                ' The combined list goes back into elc/eld so that sorting, merging and printing
                ' see every interval.
                For j As Short = 1 To h3
                    elc(j) = elceprim(j) : eld(j) = eldeprim(j)
                Next j
            End If
            ele = h3
            porządkujPrzedziały() : łączPrzedziały()

            If ele > 0 Then
                If odkryj = "elekcja" Then
                    Me.txtKolko.Text = Me.txtKolko.Text & Space(-3 * (pw = 2) - 10 * (pw = 1)) & " Retrogradacja " & wyraz3 & " :" & vbNewLine
                    Me.txtKolko.Refresh()
                Else
                    hprint("Retrogradacja " & wyraz3 & ":", graph)
                    hprint("", graph)
                End If
            End If

            drukujPrzedziały(graph)
            If gFlag = 0 Then wczytajMenu(0) : Exit Sub
            If nl = 0 And odkryj = "Elekcja" Then hprint("", graph)
            ZmienEleCD()
            Call przedział()
            If ele > 0 Then
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Znaleziono" & Str(ele) & wyraz1 & " czasu, w" & wyraz2 & " nie ma retrogradacji " & wyraz3 & "." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
                jk = ele
                Call badajPrzedziały()
                ' ik replaces ele only when intervals survive; otherwise elewynik is given the
                ' zero left by przedział.
                ele = ik
            Else
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Nie znaleziono przedziału czasu, w" & wyraz2 & " nie ma retrogradacji " & wyraz3 & "." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
            End If
            elewynik()
            ' Every pewu flag is set to True again after the result is built, whatever it is.
            For k As Short = 1 To 12
                pewu(k) = True
            Next k
            If ele = 0 Then
                If odkryj = "elekcja" Then
                    Me.txtAnaliza.Text = Me.txtAnaliza.Text & " Brak wynikowego przedziału czasu, w którym nie ma retrogradacji " & wyraz3 & "." & vbNewLine
                    Me.txtAnaliza.Refresh()
                End If
                elewyraz = "elekoniec"
                Exit Sub
            End If
        End If
        chk6.CheckState = CheckState.Checked
        chk6.Refresh()
        Me.Refresh()
    End Sub

End Class
