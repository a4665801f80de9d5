' Builds, for one or two charts, a layered graph of which body rules which, and hands each chart
' to dyspozytorzyGraf for drawing. It first checks that every one of the twelve signs in ds has
' exactly one ruler, optionally thinning double rulerships first; if the check fails it hides the
' forms and reloads the menu. For each chart it links each included body to the body ruling its
' position, groups the links into connected components, and assigns each component to levels by
' following rulers and ruled bodies. When a component closes a loop, the loop is laid out from a
' fixed template for its length and the other bodies are hung beneath it. All intermediate results
' live in module-level arrays (Ver, Hor, plant, nadcykl, wla and others) shared with the helper
' routines, so the helper calls must keep their present order; ds and iDruk(9) are changed while
' working and are put back before returning.
Partial Module Proced
    Public Sub dyspozytorzy(graph As Graphics)
        ' wykres is the chart index, 1 or 2; jj and jjj are reused as For counters whose value
        ' after the loop (end plus one when no Exit For ran) is tested to tell whether a search
        ' found its item.
        Dim wykres, jj, jjj As Byte
        Dim p As Integer
        ' ds1 keeps an untouched copy of the rulership table ds so it can be restored on every
        ' exit; rozgal counts, per component, the loop members that carry side branches; znak
        ' holds each body's 1-to-12 bucket when gFlag is 2.
        Dim ds1(2, 12), znak(12), znacznik(12, 12), rozgal(12) As Integer
        Dim i, j As Integer
        ' pol and gran2 hold, per row of the component being laid out, the leftmost and rightmost
        ' column used, seeded from the loop template and widened as bodies are hung below it.
        Dim x, lewa, prawa, pol(12), gran2(12) As Single
        Dim krok As Double
        ' lista(nr) is a run of four-character pairs, body code then ruler code ("00" for an
        ' excluded body); drzewo(nr, k) is a ruler code followed by the codes of the bodies it
        ' rules.
        Dim drzewo(12, 12), lista(13) As String
        Dim wspH, wspV As String
        ' Per component: py has one digit per loop member giving its extra ruled bodies, px lists
        ' bodies ruled directly by a loop member, hy lists bodies further out, hx the loop
        ' positions those reach, and pz their depth digits.
        Dim px(12), hx(12), hy(12), py(12), pz(12) As String
        wspH = "" : wspV = ""
        ' A False value in one of these flags is enough on its own to remove one body from every
        ' graph: usuw body 12, zlikw body 6, przesuniecie2 body 11, przesuniecie0 body 10 and
        ' tylkousuw body 9.
        Dim usuw, tylkousuw, zlikw, przesuniecie0, przesuniecie2 As Boolean

        ' Back up both rulership slots of all twelve rulers before any of them is zeroed below;
        ' the copy is written back before each return.
        Dim Tnum As Byte = 1
        Do While Tnum <= 12
            ds1(1, Tnum) = ds(1, Tnum)
            ds1(2, Tnum) = ds(2, Tnum)
            Tnum += 1
        Loop

        ' When wysCer is False, ruler 6 loses one rulership: the first slot if it is set,
        ' otherwise the second, so a ruler with both slots set keeps its second one.
        If ds(1, 6) > 0 And wysCer = False Then
            ds(1, 6) = 0
        ElseIf ds(2, 6) > 0 And wysCer = False Then
            ds(2, 6) = 0
        End If

        ' Same treatment for ruler 12 under wysEri.
        If ds(1, 12) > 0 And wysEri = False Then
            ds(1, 12) = 0
        ElseIf ds(2, 12) > 0 And wysEri = False Then
            ds(2, 12) = 0
        End If

        ' In mode 3 of iDruk(9) both rulership slots count, so two rulers may claim the same sign;
        ' every pair (ia, ib) is checked for a shared nonzero sign across or within slots, and one
        ' of the two claims is zeroed.
        If iDruk(9) = 3 Then
            For ia As Byte = 1 To 12
                For ib As Byte = 1 To 12
                    ' The four alternatives cover slot 1 of ia against slot 2 of ib, slot 2 of ia
                    ' against slot 1 of ib, and the two same-slot cases, where ia = ib is excluded
                    ' because a ruler always matches itself.
                    If ds(1, ia) = ds(2, ib) And ds(1, ia) > 0 Or ds(2, ia) = ds(1, ib) And ds(2, ia) > 0 _
                    Or ds(1, ia) = ds(1, ib) And ds(1, ib) > 0 And ia <> ib Or ds(2, ia) = ds(2, ib) And ds(2, ib) > 0 And ia <> ib Then
                        ' The warning is shown once while dyspinfo stays True; the flag is not
                        ' reset anywhere in this routine.
                        If dyspinfo = False Then
                            MsgBox("Przy wykreślaniu grafów, gdy znakiem lub domem włada więcej jak jeden władca wybrany zostaje władca pierwszy", MsgBoxStyle.Exclamation, "Graf dyspozytorów planetarnych")
                            dyspinfo = True
                        End If
                        If ds(1, ia) = ds(2, ib) And ds(1, ia) > 0 Then
                            ' The lower-numbered ruler keeps the sign, except that ruler 6 yields
                            ' to every other ruler but 12, and 12 yields to 6. Example: ia = 3, ib
                            ' = 6 clears ds(2, 6); ia = 6, ib = 3 clears ds(1, 6); ia = 6, ib = 12
                            ' clears ds(2, 12).
                            If (ia < ib And ia <> 6) Or (ia = 6 And ib = 12) Then
                                ds(2, ib) = 0
                            Else
                                ds(1, ia) = 0
                            End If
                        ElseIf ds(1, ib) = ds(2, ia) And ds(1, ib) > 0 Then
                            If (ib < ia And ib <> 6) Or (ib = 6 And ia = 12) Then
                                ds(2, ia) = 0
                            Else
                                ds(1, ib) = 0
                            End If
                        ElseIf ds(1, ib) = ds(1, ia) And ds(1, ib) > 0 And ia <> ib Then
                            If (ia < ib And ia <> 6) Or (ia = 6 And ib = 12) Then
                                ds(1, ib) = 0
                            Else
                                ds(1, ia) = 0
                            End If
                        ElseIf ds(2, ib) = ds(2, ia) And ds(2, ib) > 0 And ia <> ib Then
                            ' Same priority rule for a clash in the second slots.
                            If (ia < ib And ia <> 6) Or (ia = 6 And ib = 12) Then
                                ds(2, ib) = 0
                            Else
                                ds(2, ia) = 0
                            End If
                        End If
                    End If
                Next ib
            Next ia
        End If
        ' wyraz doubles as an error marker for the count below; it becomes "Error" for any sign
        ' whose ruler count is not one.
        wyraz = Nothing

        ' For each sign ia, b(ia) counts how many rulership slots across all twelve rulers point
        ' at it; a valid table gives exactly 1 for every sign.
        For ia As Byte = 1 To 12
            b(ia) = 0
            For ib As Byte = 1 To 12
                If ds(1, ib) = ia Then b(ia) += 1
                If ds(2, ib) = ia Then b(ia) += 1
            Next ib
            If b(ia) = 0 Then
                ' The message for signs 3 and 12 uses the plural verb form; the sign name is the
                ' trimmed ten-character field number ia of znakZodiaku, starting at 10*ia-9, so
                ' sign 2 starts at character 11.
                If ia = 3 Or ia = 12 Then
                    MsgBox(Trim(Mid(znakZodiaku, 10 * ia - 9, 10)) & " nie mają władcy planetarnego", MsgBoxStyle.Exclamation, "Graf dyspozytorów planetarnych")
                Else
                    MsgBox(Trim(Mid(znakZodiaku, 10 * ia - 9, 10)) & " nie ma władcy planetarnego", MsgBoxStyle.Exclamation, "Graf dyspozytorów planetarnych")
                End If
            ElseIf b(ia) = 2 Then
                If ia = 3 Or ia = 12 Then
                    MsgBox(Trim(Mid(znakZodiaku, 10 * ia - 9, 10)) & " mają dwóch władców planetarnych", MsgBoxStyle.Exclamation, "Graf dyspozytorów planetarnych")
                Else
                    MsgBox(Trim(Mid(znakZodiaku, 10 * ia - 9, 10)) & " ma dwóch władców planetarnych", MsgBoxStyle.Exclamation, "Graf dyspozytorów planetarnych")
                End If
            End If
            ' Counts of three or more produce no message but still mark the table invalid.
            If b(ia) <> 1 Then wyraz = "Error"
        Next ia

        ' Invalid table: restore ds from the backup, hide the forms, reload menu 1 and leave
        ' without drawing; iDruk(9) has not been changed yet on this path.
        If wyraz = "Error" Then
            For ia As Byte = 1 To 12
                ds(1, ia) = ds1(1, ia)
                ds(2, ia) = ds1(2, ia)
            Next ia
            wyraz = Nothing
            frm1.Hide()
            menuHide()
            frmAstrolog.Hide()
            wczytajMenu(1)
            Exit Sub
        End If

        ' Each flag is True whenever lw is not "%" or ir1 is 0. Otherwise usuw is False and the
        ' others depend on ip1 with rising thresholds; e.g. with lw "%", ir1 nonzero and ip1 = 10,
        ' tylkousuw and przesuniecie0 are True but przesuniecie2, zlikw and usuw are False,
        ' dropping bodies 11, 6 and 12.
        usuw = (lw <> "%" Or ir1 = 0)
        zlikw = (lw <> "%" Or ir1 = 0 Or ip1 > 11)
        przesuniecie2 = (lw <> "%" Or ir1 = 0 Or ip1 > 10)
        przesuniecie0 = (lw <> "%" Or ir1 = 0 Or ip1 > 9)
        tylkousuw = (lw <> "%" Or ir1 = 0 Or ip1 > 8)
        ' iDruk12 keeps the caller's mode so it can be compared and restored once all charts are
        ' drawn.
        iDruk12 = iDruk(9)

        ' With body 9, 10 or 11 dropped by its flag, or yy1 outside -1..2499 while lw is neither
        ' "%" nor "k", a nonzero mode falls back to 0; otherwise mode 2 falls back to 1 when zlikw
        ' or usuw is False, and mode 3 when that happens together with dekCer or dekEri.
        If iDruk(9) > 0 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2 Or Not przesuniecie0 Or Not tylkousuw) Then
            iDruk(9) = 0
        ElseIf (iDruk(9) = 2 And (Not zlikw Or Not usuw)) Or (iDruk(9) = 3 And ((dekCer And Not zlikw) Or (dekEri And Not usuw))) Then
            iDruk(9) = 1
        End If
        ' p counts the bodies dropped from the graph, one term each for bodies 11, 6, 12, 10 and 9
        ' matching the exclusion test, since -CShort(True) is 1. In the ip1 = 10 example p is 3,
        ' so 12 - p = 9 bodies take part.
        p = -CShort((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
          - CShort(Not wysCer Or Not zlikw Or (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500))) _
          - CShort(Not wysEri Or Not usuw Or (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500))) _
          - CShort(Not przesuniecie0) _
          - CShort(Not tylkousuw)
        ' A changed mode means the rulership data is reloaded for it before the graphs are built.
        If iDruk12 <> iDruk(9) Then WczytajWladztwo()

        ' CShort(True) is -1, so the loop runs for chart 1 only when bezdom1 is "t" or gFlag is 2,
        ' and for charts 1 and 2 otherwise.
        For wykres = 1 To 2 + CShort(bezdom1 = "t" Or gFlag = 2)
            ' li counts bodies placed across all components of this chart and is compared with 12
            ' - p to know when the chart is complete; x accumulates component widths.
            x = 0 : dyspoz(wykres) = 0 : li = 0 : k1 = 0 : kj = 0
            For pl As Byte = 1 To 12
                b(pl) = 0 : c(pl) = 0 : wla(pl) = 0 : ileplanet(pl) = 0 : lista(pl) = ""
                ' And binds tighter than Or, so this reads wykres = 2 Or (gFlag = 2 And body
                ' included); since gFlag = 2 limits the run to chart 1, znak is filled only for
                ' included bodies.
                If wykres = 2 Or gFlag = 2 And Not (pl = 9 And Not tylkousuw Or pl = 10 And Not przesuniecie0 _
                    Or pl = 11 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
                    Or pl = 6 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysCer Or Not zlikw) _
                    Or pl = 12 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysEri Or Not usuw)) Then
                    If gFlag = 2 Then
                        ' Int(value / 30) + 1 turns the value at xx1(fi(pl)) into a 1-based bucket
                        ' of width 30; e.g. 75 gives 3.
                        znak(pl) = Int(xx1(fi(pl)) / 30) + 1
                    End If
                End If
            Next pl

            ' Each pass builds one connected component; 12 - p is only an upper bound, and the
            ' loop exits early once every included body is placed.
            For nr As Short = 1 To 12 - p
                h0(wykres, nr) = 0
                rozgal(nr) = 0
                ilepla(nr) = 0
                ilebp(nr) = 0
                ilepo(nr) = 0
                For pl As Byte = 1 To 12
                    a(pl) = 0
                    done(nr, pl) = 0
                    Hor(nr, pl) = 0
                    Ver(nr, pl) = 0
                    wspx(nr, pl) = 0
                    wspy(nr, pl) = 0
                    drzewo(nr, pl) = ""
                    plant(nr, pl) = ""
                    plant(nr, 12 + pl) = ""
                    Ver(nr, 12 + pl) = 0
                    ' Only the first component gets its pair list here; later components take
                    ' theirs from the bodies still unplaced at the end of the previous pass.
                    If nr = 1 Then
                        For wl As Byte = 1 To 12
                            ' An excluded body gets the pair (body, "00") and no ruler, and the
                            ' ruler scan for it stops at once.
                            If pl = 9 And Not tylkousuw Or pl = 10 And Not przesuniecie0 _
                                Or pl = 11 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
                                Or pl = 6 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysCer Or Not zlikw) _
                                Or pl = 12 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysEri Or Not usuw) Then
                                lista(nr) = lista(nr) & Mid(ng, 2 * pl + 1, 2) & "00"
                                Exit For
                            End If
                            ' A ruler is skipped if it is excluded; bodies 6 and 12 are also
                            ' skipped as rulers when iDruk(9) is below 2.
                            If Not (wl = 9 And Not tylkousuw Or wl = 10 And Not przesuniecie0 _
                                Or wl = 11 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
                                Or wl = 6 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysCer Or Not zlikw Or iDruk(9) < 2) _
                                Or wl = 12 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysEri Or Not usuw Or iDruk(9) < 2)) Then
                                ' The first slot always counts. The second slot counts only for
                                ' rulers 3 to 8 in mode 0, rulers 3 and 4 in mode 1 and all rulers
                                ' in mode 3, never in mode 2. If several rulers match, every match
                                ' is appended and wla keeps the last.
                                If gFlag = 2 And (znak(pl) = ds(1, wl) Or znak(pl) = ds(2, wl) And (iDruk(9) = 0 And wl > 2 And wl < 9 Or iDruk(9) = 1 And (wl = 3 Or wl = 4) Or iDruk(9) = 3)) Then
                                    lista(nr) = lista(nr) & Mid(ng, 2 * pl + 1, 2) & Mid(ng, 2 * wl + 1, 2)
                                    wla(pl) = wl
                                ElseIf wykres = 1 And Not (gFlag = 2) And (da(pl) = ds(1, wl) Or da(pl) = ds(2, wl) And (iDruk(9) = 0 And wl > 2 And wl < 9 Or iDruk(9) = 1 And (wl = 3 Or wl = 4) Or iDruk(9) = 3)) Then
                                    lista(nr) = lista(nr) & Mid(ng, 2 * pl + 1, 2) & Mid(ng, 2 * wl + 1, 2)
                                    wla(pl) = wl
                                ElseIf wykres = 2 And Not (gFlag = 2) And (fi(pl) = ds(1, wl) Or fi(pl) = ds(2, wl) And (iDruk(9) = 0 And wl > 2 And wl < 9 Or iDruk(9) = 1 And (wl = 3 Or wl = 4) Or iDruk(9) = 3)) Then
                                    lista(nr) = lista(nr) & Mid(ng, 2 * pl + 1, 2) & Mid(ng, 2 * wl + 1, 2)
                                    wla(pl) = wl
                                End If
                            End If
                        Next wl
                    End If
                Next pl

                ' Group pairs by ruler: each unused body with a ruler starts a string with its
                ' ruler code, then every other unused body with the same ruler is appended, and a
                ' marks bodies already taken. Example: pairs 0102, 0302, 0202 give one string
                ' 02010302.
                k = 0
                For jp As Byte = 1 To Len(lista(nr)) / 4
                    If a(CShort(Mid(lista(nr), 4 * jp - 3, 2))) = 0 And Mid(lista(nr), 4 * jp - 1, 2) <> "00" Then
                        k += 1
                        znacznik(nr, k) = 0
                        drzewo(nr, k) = Mid(lista(nr), 4 * jp - 1, 2)
                        ' A self-ruled body is not repeated right after its ruler; it can still be
                        ' appended by the inner scan below.
                        If Mid(lista(nr), 4 * jp - 3, 2) <> Mid(lista(nr), 4 * jp - 1, 2) Then drzewo(nr, k) = drzewo(nr, k) & Mid(lista(nr), 4 * jp - 3, 2)
                        a(CShort(Mid(lista(nr), 4 * jp - 3, 2))) = 1
                        For jq As Byte = 1 To Len(lista(nr)) / 4
                            If jp <> jq And Mid(lista(nr), 4 * jq - 1, 2) = Left(drzewo(nr, k), 2) And a(CShort(Mid(lista(nr), 4 * jq - 3, 2))) = 0 Then
                                drzewo(nr, k) = drzewo(nr, k) & Mid(lista(nr), 4 * jq - 3, 2)
                                a(CShort(Mid(lista(nr), 4 * jq - 3, 2))) = 1
                            End If
                        Next jq
                    End If
                Next jp
                ' Drop every later copy of the ruler code so the string holds the ruler once;
                ' 02010302 becomes 020103.
                For jp As Byte = 1 To k
                    wyraz = Left(drzewo(nr, jp), 2)
                    For jq As Byte = 2 To Len(drzewo(nr, jp)) / 2
                        If Left(wyraz, 2) <> Mid(drzewo(nr, jp), 2 * jq - 1, 2) Then wyraz = wyraz & Mid(drzewo(nr, jp), 2 * jq - 1, 2)
                    Next jq
                    drzewo(nr, jp) = wyraz
                Next jp

                ' Levels start at 12 so the walk can move both ways; i and j track the largest and
                ' smallest level numbers reached, and the first ruler of the first string is the
                ' seed.
                j = 12 : i = 12 : pion(nr) = 1
                wyraz = Left(drzewo(nr, 1), 2)
                l0 = wyraz : Ver(nr, l0) = 12
                plant(nr, Ver(nr, l0)) = plant(nr, Ver(nr, l0)) & Mid(ng, 2 * l0 + 1, 2)
                ' c marks a body as placed, b records its component, and h0(wykres, nr) counts
                ' bodies in this component.
                c(l0) = 1 : b(l0) = nr : li = li + 1 : znacznik(nr, 1) = nr : h0(wykres, nr) = h0(wykres, nr) + 1
                ' Up to k passes over the strings spread the placement until all included bodies
                ' are placed or the passes run out.
                For przebieg As Byte = 1 To k
                    For gal As Byte = 1 To k
                        wyraz = Left(drzewo(nr, gal), 2)
                        l0 = wyraz
                        ' Step 1: a placed ruler places its unplaced ruled bodies at its own level
                        ' plus byl and adds byl to its ileplanet tally.
                        If c(l0) > 0 Then
                            For poz As Byte = 2 To Len(drzewo(nr, gal)) / 2
                                wyraz = Mid(drzewo(nr, gal), 2 * poz - 1, 2)
                                l1 = wyraz
                                If c(l1) = 0 Then
                                    ' SprawdzRecepcje is called with l0 as the placed body and l1
                                    ' as the new one; byl, read right after it, is the level
                                    ' offset used below.
                                    Call SprawdzRecepcje()
                                    Ver(nr, l1) = Ver(nr, l0) + byl
                                    ileplanet(l0) = ileplanet(l0) + byl
                                    plant(nr, Ver(nr, l1)) = plant(nr, Ver(nr, l1)) & Mid(ng, 2 * l1 + 1, 2)
                                    If Ver(nr, l1) > i Then
                                        i = Ver(nr, l1)
                                    ElseIf Ver(nr, l1) < j Then
                                        j = Ver(nr, l1)
                                    End If
                                    ' c(l1) stores 2 - byl; any nonzero value counts as placed in
                                    ' the tests above.
                                    c(l1) = 2 - byl
                                    b(l1) = nr
                                    ' znacznik(nr, gal) records the component for the first string
                                    ' that adds a body; it is set only once.
                                    If znacznik(nr, gal) = 0 Then znacznik(nr, gal) = nr
                                    li = li + 1
                                    h0(wykres, nr) = h0(wykres, nr) + 1
                                End If
                            Next poz
                        End If
                        ' Step 2: for each placed body in this string that itself heads another
                        ' string, place that string's unplaced ruled bodies from it in the same
                        ' way.
                        For poz1 As Byte = 2 To Len(drzewo(nr, gal)) / 2
                            wyraz = Mid(drzewo(nr, gal), 2 * poz1 - 1, 2)
                            l0 = wyraz
                            If c(l0) > 0 Then
                                For gal2 As Byte = 1 To k
                                    If gal <> gal2 And wyraz = Left(drzewo(nr, gal2), 2) Then
                                        For poz2 As Byte = 2 To Len(drzewo(nr, gal2)) / 2
                                            wyraz1 = Mid(drzewo(nr, gal2), 2 * poz2 - 1, 2)
                                            l1 = wyraz1
                                            If c(l1) = 0 Then
                                                Call SprawdzRecepcje()
                                                Ver(nr, l1) = Ver(nr, l0) + byl
                                                ileplanet(l0) = ileplanet(l0) + byl
                                                plant(nr, Ver(nr, l1)) = plant(nr, Ver(nr, l1)) & Mid(ng, 2 * l1 + 1, 2)
                                                If Ver(nr, l1) > i Then
                                                    i = Ver(nr, l1)
                                                ElseIf Ver(nr, l1) < j Then
                                                    j = Ver(nr, l1)
                                                End If
                                                c(l1) = 2 - byl
                                                b(l1) = nr
                                                If znacznik(nr, gal2) = 0 Then znacznik(nr, gal2) = nr
                                                li = li + 1
                                                h0(wykres, nr) = h0(wykres, nr) + 1
                                            End If
                                        Next poz2
                                    End If
                                Next gal2
                            End If
                        Next poz1
                        ' Step 3: if this string's ruler is placed and appears as a ruled body in
                        ' another string, that string's ruler is placed in the opposite direction,
                        ' at level minus byl.
                        wyraz = Left(drzewo(nr, gal), 2)
                        l0 = wyraz
                        If c(l0) > 0 Then
                            For gal3 As Byte = 1 To k
                                If gal <> gal3 Then
                                    For poz3 As Byte = 2 To Len(drzewo(nr, gal3)) / 2
                                        If wyraz = Mid(drzewo(nr, gal3), 2 * poz3 - 1, 2) Then
                                            wyraz1 = Left(drzewo(nr, gal3), 2)
                                            l1 = wyraz1
                                            If c(l1) = 0 Then
                                                Call SprawdzRecepcje()
                                                Ver(nr, l1) = Ver(nr, l0) - byl
                                                ' Here the new ruler's own tally grows by 1, not by
                                                ' byl.
                                                ileplanet(l1) = ileplanet(l1) + 1
                                                plant(nr, Ver(nr, l1)) = plant(nr, Ver(nr, l1)) & Mid(ng, 2 * l1 + 1, 2)
                                                If Ver(nr, l1) > i Then
                                                    i = Ver(nr, l1)
                                                ElseIf Ver(nr, l1) < j Then
                                                    j = Ver(nr, l1)
                                                End If
                                                c(l1) = 2 - byl
                                                b(l1) = nr
                                                If znacznik(nr, gal3) = 0 Then znacznik(nr, gal3) = nr
                                                li = li + 1
                                                h0(wykres, nr) = h0(wykres, nr) + 1
                                            End If
                                        End If
                                    Next poz3
                                End If
                            Next gal3
                        End If
                        ' Stop both loops as soon as li reaches the number of included bodies.
                        If li = 12 - p Then Exit For
                    Next gal
                    If li = 12 - p Then Exit For
                Next przebieg
                ' Loop detection: a ruler-to-ruled edge whose ends are more than one level apart
                ' is taken as the edge closing the loop; if several exist, the last one scanned
                ' wins.
                nadcykl(nr) = ""
                For jj = 1 To 12
                    If drzewo(nr, jj) = "" Then Exit For
                Next jj
                ' lj is the number of strings, found as the first empty entry minus one.
                lj = jj - 1 : wyraz = ""
                For jp As Byte = 1 To lj
                    wyraz2 = Left(drzewo(nr, jp), 2)
                    l0 = wyraz2
                    For jq As Byte = 2 To Len(drzewo(nr, jp)) / 2
                        wyraz1 = Mid(drzewo(nr, jp), 2 * jq - 1, 2)
                        l1 = wyraz1
                        ' The pair is stored with the end on the higher level number first.
                        If Math.Abs(Ver(nr, l1) - Ver(nr, l0)) > 1 Then
                            If Ver(nr, l1) < Ver(nr, l0) Then
                                wyraz = wyraz2 & wyraz1
                            Else
                                wyraz = wyraz1 & wyraz2
                            End If
                        End If
                    Next jq
                Next jp
                ' Walk the loop: start at the first code of the closing pair, repeatedly step to
                ' the ruler of the current body, and stop at the pair's other code; nadcykl
                ' collects the members in walk order.
                If wyraz <> "" Then
                    wyraz0 = Left(wyraz, 2)
                    nadcykl(nr) = wyraz0
                    l0 = 0 : l1 = 0
                    For jp As Byte = 1 To lj
                        If wyraz0 = Left(drzewo(nr, jp), 2) Then
                            ' py gets one digit per member: its ruled bodies minus one, i.e. those
                            ' hanging off the loop. Str puts a leading space before a non-negative
                            ' number, so Right(..., 1) keeps the last digit; a string 0201030405
                            ' gives 3.
                            py(nr) = Right(Str(Len(drzewo(nr, jp)) / 2 - 2), 1)
                            ' A member with at most one ruled body has no side branch; otherwise
                            ' rozgal and ilebp count it and its branch size.
                            If Len(drzewo(nr, jp)) <= 4 Then Exit For
                            rozgal(nr) = rozgal(nr) + 1
                            ilebp(nr) = Len(drzewo(nr, jp)) / 2 - 2
                            l0 = ilebp(nr)
                            l1 = wyraz0
                            Exit For
                        End If
                    Next jp
                    ' Each step finds the string in which the current member is a ruled body and
                    ' moves to that string's ruler; the outer loop only bounds the number of steps
                    ' by lj.
                    For jp As Byte = 1 To lj
                        For jq As Byte = 1 To lj
                            For jr As Byte = 2 To Len(drzewo(nr, jq)) / 2
                                wyraz1 = Mid(drzewo(nr, jq), 2 * jr - 1, 2)
                                If wyraz0 = wyraz1 Then
                                    wyraz0 = Left(drzewo(nr, jq), 2)
                                    nadcykl(nr) = nadcykl(nr) & wyraz0
                                    py(nr) = py(nr) & Right(Str(Len(drzewo(nr, jq)) / 2 - 2), 1)
                                    If Len(drzewo(nr, jq)) <= 4 Then Exit For
                                    rozgal(nr) = rozgal(nr) + 1
                                    ilebp(nr) = ilebp(nr) + Len(drzewo(nr, jq)) / 2 - 2
                                    If Len(drzewo(nr, jq)) / 2 - 1 > l0 Then
                                        l0 = Len(drzewo(nr, jq)) / 2 - 2
                                        l1 = wyraz0
                                    End If
                                    Exit For
                                End If
                            Next jr
                            If wyraz0 = Right(wyraz, 2) Then Exit For
                        Next jq
                        If wyraz0 = Right(wyraz, 2) Then Exit For
                    Next jp
                    ' ilepla counts component bodies off the loop; ilepo subtracts those attached
                    ' directly, leaving bodies two or more steps away. Example: 8 bodies, a loop
                    ' of 3 and 4 direct branches give ilepla 5 and ilepo 1.
                    ilepla(nr) = h0(wykres, nr) - Len(nadcykl(nr)) / 2
                    ilepo(nr) = ilepla(nr) - ilebp(nr)
                    px(nr) = "" : hy(nr) = "" : hx(nr) = "" : pz(nr) = ""
                    If ilepla(nr) > 0 Then
                        ' Sort off-loop bodies of this component: those whose ruler is a loop
                        ' member go to px, the rest to hy.
                        For pl As Byte = 1 To 12
                            If b(pl) = nr Then
                                For jj = 1 To Len(nadcykl(nr)) / 2
                                    If Mid(ng, 2 * pl + 1, 2) = Mid(nadcykl(nr), 2 * jj - 1, 2) Then Exit For
                                Next jj
                                ' jj one past the end means the body is not a loop member.
                                If jj = Len(nadcykl(nr)) / 2 + 1 Then
                                    For jjj = 1 To Len(nadcykl(nr)) / 2
                                        If wla(pl) = Val(Mid(nadcykl(nr), 2 * jjj - 1, 2)) Then
                                            px(nr) = px(nr) & Mid(ng, 2 * pl + 1, 2)
                                            Exit For
                                        End If
                                    Next jjj
                                    ' For a hy body, climb rulers from its grandparent, ik
                                    ' counting steps from 2, until a loop member is met; jjj ends
                                    ' as that member's position in nadcykl.
                                    If jjj = Len(nadcykl(nr)) / 2 + 1 Then
                                        hy(nr) = hy(nr) & Mid(ng, 2 * pl + 1, 2)
                                        jj = wla(pl) : jj = wla(jj) : jjj = 1 : ik = 2
                                        Do While Mid(ng, 2 * jj + 1, 2) <> Mid(nadcykl(nr), 2 * jjj - 1, 2)
                                            If jjj < Len(nadcykl(nr)) / 2 Then
                                                jjj += 1
                                            Else
                                                jj = wla(jj)
                                                jjj = 1
                                                ik += 1
                                            End If
                                        Loop
                                        ' Each loop position is recorded once in hx, as the ng
                                        ' code for number jjj, with the depth digit in pz; Ver(nr,
                                        ' 12 + ik) tallies how many positions reach that depth, in
                                        ' slots above the twelve body slots.
                                        For jj = 1 To Len(hx(nr)) / 2
                                            If jjj = Val(Mid(hx(nr), 2 * jj - 1, 2)) Then Exit For
                                        Next jj
                                        If jj = Len(hx(nr)) / 2 + 1 Then
                                            hx(nr) = hx(nr) & Mid(ng, 2 * jjj + 1, 2)
                                            pz(nr) = pz(nr) & Right(Str(ik), 1)
                                            Ver(nr, 12 + ik) = Ver(nr, 12 + ik) + 1
                                        End If
                                    End If
                                End If
                            End If
                        Next pl
                    End If

                    ' nadcykl, py, hx and pz are saved here and copied back from the same
                    ' variables after the rotation calls, so whatever those calls leave in wyraz1
                    ' to wyraz4 becomes the final loop order.
                    wyraz1 = hx(nr)
                    wyraz2 = pz(nr)
                    wyraz3 = nadcykl(nr)
                    wyraz4 = py(nr)

                    ' Choose the orientation odwrót(nr) ("t" or "n") and the rotation from the
                    ' number of branching members rozgal and the loop length; num1 and num2 are
                    ' set as inputs just before each rotation call.
                    If Len(nadcykl(nr)) / 2 = rozgal(nr) + 1 Then
                        ' All members but one branch. Len/4 is whole only for an even member
                        ' count: 5 members give "n" and num1 3, 6 members give "t" and num1 4.
                        If Len(nadcykl(nr)) / 4 <> Int(Len(nadcykl(nr)) / 4) Then
                            odwrót(nr) = "n"
                            num1 = Len(nadcykl(nr)) / 4 + 0.5
                            num2 = 0
                        Else
                            odwrót(nr) = "t"
                            num1 = Len(nadcykl(nr)) / 4 + 1
                            num2 = 0
                        End If
                        Call cyklujDziure()
                    ElseIf rozgal(nr) = 0 Then
                        If Len(nadcykl(nr)) / 2 = 12 Then
                            odwrót(nr) = "t"
                        Else
                            odwrót(nr) = "n"
                        End If
                    ElseIf rozgal(nr) = 1 Then
                        odwrót(nr) = "t"
                        num1 = 1
                        num2 = 0
                        Call cyklujPlanete()
                    ElseIf rozgal(nr) = 2 Then
                        ' num3, read after cyklujDwójkowoDziury, is compared with the loop length
                        ' minus 2 to 7 to pick the parameters.
                        Call cyklujDwójkowoDziury()
                        If num3 = Len(nadcykl(nr)) / 2 - 2 Then
                            odwrót(nr) = "n"
                            num1 = 1
                            num2 = Len(wyraz3) / 2
                            Call cyklujPlanete()
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 3 Then
                            odwrót(nr) = "t"
                            num1 = 2
                            num2 = Len(nadcykl(nr)) / 2
                            Call cyklujPlanete()
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 4 Then
                            If Len(nadcykl(nr)) / 2 = 5 Then
                                odwrót(nr) = "t"
                                num1 = 2
                                num2 = Len(wyraz3) / 2
                            Else
                                odwrót(nr) = "n"
                                num1 = 2
                                num2 = Len(wyraz3) / 2 - 1
                            End If
                            Call cyklujPlanete()
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 5 Then
                            If Len(nadcykl(nr)) / 2 = 7 Then
                                odwrót(nr) = "n"
                                num1 = 2
                                num2 = Len(wyraz3) / 2 - 1
                            Else
                                odwrót(nr) = "t"
                                ' CShort(True) is -1: for 8 members num1 is 3 and num2 is wyraz3's
                                ' member count minus 1; otherwise num1 is 2 and num2 the member
                                ' count.
                                num1 = 2 - CShort(Len(nadcykl(nr)) / 2 = 8)
                                num2 = Len(wyraz3) / 2 + CShort(Len(nadcykl(nr)) / 2 = 8)
                            End If
                            Call cyklujPlanete()
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 6 Then
                            If Len(nadcykl(nr)) / 2 = 7 Or Len(nadcykl(nr)) / 2 = 9 Then
                                odwrót(nr) = "t"
                                ' For 9 members num1 is 3 and num2 one less than wyraz3's count;
                                ' for 7 members num1 is 2 and num2 the full count.
                                num1 = 2 - CShort(Len(nadcykl(nr)) / 2 = 9)
                                num2 = Len(wyraz3) / 2 + CShort(Len(nadcykl(nr)) / 2 = 9)
                            Else
                                odwrót(nr) = "n"
                                ' 10 members give num1 3 and num2 the count minus 2; other lengths
                                ' give num1 2 and num2 the count minus 1.
                                num1 = 2 - CShort(Len(nadcykl(nr)) / 2 = 10)
                                num2 = Len(wyraz3) / 2 - 1 + CShort(Len(nadcykl(nr)) / 2 = 10)
                            End If
                            Call cyklujPlanete()
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 7 Then
                            If Len(nadcykl(nr)) / 2 = 8 Or Len(nadcykl(nr)) / 2 = 10 Or Len(nadcykl(nr)) / 2 = 12 Then
                                odwrót(nr) = "t"
                                ' 10 members give num1 3 and num2 9; 12 give num1 4 and num2 14; 8
                                ' give 2 and 8.
                                num1 = 2 - CShort(Len(nadcykl(nr)) / 2 = 10) - 2 * CShort(Len(nadcykl(nr)) / 2 = 12)
                                num2 = Len(wyraz3) / 2 + CShort(Len(nadcykl(nr)) / 2 = 10) - 2 * CShort(Len(nadcykl(nr)) / 2 = 12)
                            Else
                                odwrót(nr) = "n"
                                ' 11 members give num1 3 and num2 9; other lengths give 2 and the
                                ' count minus 1.
                                num1 = 2 - CShort(Len(nadcykl(nr)) / 2 = 11)
                                num2 = Len(wyraz3) / 2 - 1 + CShort(Len(nadcykl(nr)) / 2 = 11)
                            End If
                            Call cyklujPlanete()
                        End If
                    ElseIf rozgal(nr) = 3 Then
                        Call cyklujDwójkowoDziury()
                        If num3 = Len(nadcykl(nr)) / 2 - 3 Then
                            If Len(nadcykl(nr)) / 2 = 3 Then
                                odwrót(nr) = "t"
                                ' wyraz5, read after BadajDowieszki, is treated as a run of
                                ' two-digit numbers; their sum or value decides how many single
                                ' cyklujRaz steps follow.
                                Call BadajDowieszki(nr)
                                If Len(wyraz5) / 2 = 2 Then
                                    ' Two entries: sum 3 gives one step, 4 gives two, 5 none; e.g.
                                    ' 01 and 02 give one step.
                                    num1 = CShort(Left(wyraz5, 2)) + CShort(Right(wyraz5, 2))
                                    If num1 = 3 Then
                                        Call cyklujRaz()
                                    ElseIf num1 = 4 Then
                                        Call cyklujRaz()
                                        Call cyklujRaz()
                                    ElseIf num1 = 5 Then
                                    End If
                                ElseIf wyraz5 <> "" Then
                                    num1 = CShort(Left(wyraz5, 2))
                                    ' One entry: 4 minus its value steps, e.g. 01 gives 3.
                                    For jk As Byte = 1 To 4 - num1
                                        Call cyklujRaz()
                                    Next jk
                                End If
                            Else
                                odwrót(nr) = "t"
                                num1 = 2
                                num2 = Len(wyraz3) / 2
                                Call cyklujPlanete()
                            End If
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 4 Then
                            odwrót(nr) = "n"
                            If Len(nadcykl(nr)) / 2 = 5 Then
                                num1 = 4
                                num2 = 5
                                Call cyklujPlanete()
                                Call BadajDowieszki(nr)
                                If wyraz5 <> "" Then
                                    If Val(Left(wyraz5, 2)) = 4 Then
                                        Call cyklujRaz()
                                        Call cyklujRaz()
                                    End If
                                End If
                            ElseIf Len(nadcykl(nr)) / 2 = 6 Then
                                num1 = 3
                                num2 = 4
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 7 Then
                                odwrót(nr) = "n"
                                num1 = 3
                                num2 = 5
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 8 Then
                                odwrót(nr) = "n"
                                num1 = 2
                                num2 = 7
                                Call cyklujPlanete()
                            Else
                                odwrót(nr) = "n"
                                num1 = 2
                                num2 = 8
                                Call cyklujPlanete()
                            End If
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 5 Then
                            If Len(nadcykl(nr)) / 2 = 6 Then
                                odwrót(nr) = "t"
                                num1 = 1
                                num2 = 0
                                Call cyklujPlanete()
                                Call BadajDowieszki(nr)
                                If wyraz5 <> "" Then
                                    num1 = CShort(Left(wyraz5, 2))
                                    ' 7 minus the first entry steps; 03 gives 4.
                                    For il As Byte = 1 To 7 - num1
                                        Call cyklujRaz()
                                    Next il
                                End If
                            ElseIf Len(nadcykl(nr)) / 2 = 7 Then
                                odwrót(nr) = "t"
                                num1 = 4
                                num2 = 5
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 8 Then
                                odwrót(nr) = "t"
                                num1 = 4
                                num2 = 6
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 9 Then
                                odwrót(nr) = "t"
                                num1 = 4
                                num2 = 7
                                Call cyklujDziure()
                            End If
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 6 Then
                            If Len(nadcykl(nr)) / 2 = 8 Then
                                odwrót(nr) = "n"
                                num1 = 4
                                num2 = 5
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 9 Then
                                odwrót(nr) = "n"
                                num1 = 4
                                num2 = 6
                                Call cyklujDziure()
                            End If
                        ElseIf num3 = Len(nadcykl(nr)) / 2 - 7 Then
                            odwrót(nr) = "t"
                            num1 = 5
                            num2 = 6
                            Call cyklujDziure()
                            Call BadajDowieszki(nr)
                            If wyraz5 <> "" Then
                                num1 = CShort(Left(wyraz5, 2))
                                ' 10 minus the first entry steps; 04 gives 6.
                                For jk As Byte = 1 To 10 - num1
                                    Call cyklujRaz()
                                Next jk
                            End If
                        End If
                    ElseIf rozgal(nr) = 4 Then
                        ' num2, read after cyklujDwójkowoPlanety, selects the branch below.
                        Call cyklujDwójkowoPlanety()
                        If num2 = 4 Then
                            odwrót(nr) = "n"
                            If Len(nadcykl(nr)) / 2 = 4 Then
                                Call BadajDowieszki(nr)
                                If Len(wyraz5) / 2 = 1 Then
                                    num1 = CShort(wyraz5)
                                    ' One entry: 5 minus its value steps, e.g. 02 gives 3.
                                    For jk As Byte = 1 To 5 - num1
                                        Call cyklujRaz()
                                    Next jk
                                ElseIf Len(wyraz5) / 2 = 2 Then
                                    num1 = CShort(Left(wyraz5, 2))
                                    num2 = CShort(Right(wyraz5, 2))
                                    ' Two adjacent entries: the larger decides, so 02 and 03 give
                                    ' 2 steps; non-adjacent pairs give none.
                                    If Math.Abs(num1 - num2) = 1 Then
                                        If num2 > num1 Then num1 = num2
                                        For jk As Byte = 1 To 5 - num1
                                            Call cyklujRaz()
                                        Next jk
                                    End If
                                End If
                            ElseIf Len(nadcykl(nr)) / 2 = 5 Then
                                num1 = 3
                                num2 = 0
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 6 Then
                                num1 = 3
                                num2 = 4
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 7 Then
                                odwrót(nr) = "n"
                                num1 = 3
                                num2 = 5
                                Call cyklujDziure()
                            ElseIf Len(nadcykl(nr)) / 2 = 8 Then
                                odwrót(nr) = "n"
                                num1 = 3
                                num2 = 6
                                Call cyklujDziure()
                            End If
                        ElseIf num2 = 3 Then
                            odwrót(nr) = "t"
                            num1 = 2
                            num2 = Len(nadcykl(nr)) / 2
                        ElseIf num2 = 2 Then
                            odwrót(nr) = "n"
                            num1 = 1
                            num2 = Len(nadcykl(nr)) / 2
                            Call cyklujPlanete()
                            Call BadajDowieszki(nr)
                            If wyraz5 <> "" And Val(wyraz5) <> num1 And Val(wyraz5) <> num2 Then
                                ' Steps happen only if wyraz5, read whole, differs from 1 and from
                                ' the loop length; 3 steps for a six-member loop, 4 otherwise.
                                For jk As Byte = 1 To 4 + CShort(Len(nadcykl(nr)) / 2 = 6)
                                    Call cyklujRaz()
                                Next jk
                            End If
                        ElseIf num2 = 1 Then
                            odwrót(nr) = "t"
                            num1 = 1
                            num2 = 0
                            Call cyklujPlanete()
                        End If
                    ElseIf rozgal(nr) = 5 Then
                        Call cyklujDwójkowoPlanety()
                        If num2 = 5 Then
                            Call BadajDowieszki(nr)
                            If wyraz5 = "" Then
                                odwrót(nr) = "t"
                                num1 = 3
                                num2 = Len(nadcykl(nr)) / 2 - 1
                                Call cyklujPlanete()
                            ElseIf Len(wyraz5) / 2 = 1 Then
                                odwrót(nr) = "t"
                                ' Member count minus the entry plus 1 steps; 6 members and 04 give
                                ' 3.
                                For jk As Byte = 1 To Len(nadcykl(nr)) / 2 - Val(wyraz5) + 1
                                    Call cyklujRaz()
                                Next jk
                            ElseIf Len(wyraz5) / 2 = 2 Then
                                ' Entries 1 or 4 apart give "n", others "t".
                                If Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 1 Or Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 4 Then
                                    odwrót(nr) = "n"
                                Else
                                    odwrót(nr) = "t"
                                End If
                                ' No steps when either entry equals the loop length.
                                If Val(Left(wyraz5, 2)) <> Len(nadcykl(nr)) / 2 And Val(Right(wyraz5, 2)) <> Len(nadcykl(nr)) / 2 Then
                                    If Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 1 Then
                                        ' Adjacent entries: count minus the first entry, plus 1
                                        ' when the first is larger; 5 members with 03 and 02 give
                                        ' 3 steps.
                                        For jk As Byte = 1 To Len(nadcykl(nr)) / 2 - Val(Left(wyraz5, 2)) - CShort(Val(Left(wyraz5, 2)) > Val(Right(wyraz5, 2)))
                                            Call cyklujRaz()
                                        Next jk
                                    ElseIf Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 2 Then
                                        ' Entries 2 apart: count minus the first entry, plus 2
                                        ' when it is larger; 5 members with 03 and 01 give 4
                                        ' steps.
                                        For jk As Byte = 1 To Len(nadcykl(nr)) / 2 - Val(Left(wyraz5, 2)) - 2 * CShort(Val(Left(wyraz5, 2)) > Val(Right(wyraz5, 2)))
                                            Call cyklujRaz()
                                        Next jk
                                    Else
                                        ' Any other gap between the entries: a single step.
                                        Call cyklujRaz()
                                    End If
                                End If
                            End If
                        Else
                            odwrót(nr) = "t"
                            num1 = 2
                            num2 = Len(nadcykl(nr)) / 2
                            Call cyklujPlanete()
                        End If
                    ElseIf rozgal(nr) = 6 Then
                        odwrót(nr) = "n"
                    End If

                    ' Copy back the loop data left in wyraz1 to wyraz4 by the calls above.
                    nadcykl(nr) = wyraz3
                    py(nr) = wyraz4
                    hx(nr) = wyraz1
                    pz(nr) = wyraz2

                    ' Clear rows 0 to 12 of plant and Ver and the per-body flags before the
                    ' template layout; Ver slots above 12 keep the depth tallies.
                    For jk As Byte = 0 To 12
                        plant(nr, jk) = ""
                        Ver(nr, jk) = 0
                        wew(jk) = 0
                        a(jk) = 0
                    Next jk

                    ' Fixed layout per loop length and orientation: wspH and wspV give each
                    ' member's column and row digit in nadcykl order, plant lists member codes per
                    ' row with XX fillers that count toward Len(plant)/2, and wyraz1 and wyraz2
                    ' now hold per-row left and right edge digits.
                    If Len(nadcykl(nr)) / 2 = 3 Then
                        If odwrót(nr) = "n" Then
                            If rozgal(nr) < 3 Then
                                wspH = "456"
                                wspV = "212"
                                plant(nr, 1) = Mid(wyraz3, 3, 2)
                                plant(nr, 2) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 5, 2)
                                wyraz1 = "54000"
                                wyraz2 = "56000"
                            Else
                                wspH = "357"
                                wspV = "313"
                                plant(nr, 1) = Mid(wyraz3, 3, 2)
                                plant(nr, 3) = Mid(wyraz3, 1, 2) & "XX" & Mid(wyraz3, 5, 2)
                                wyraz1 = "55300"
                                wyraz2 = "55700"
                            End If
                        ElseIf odwrót(nr) = "t" Then
                            wspH = "546"
                            wspV = "211"
                            plant(nr, 1) = Mid(wyraz3, 3, 2) & Mid(wyraz3, 5, 2)
                            plant(nr, 2) = Mid(wyraz3, 1, 2)
                            wyraz1 = "45000"
                            wyraz2 = "65000"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 4 Then
                        ' Example: members A B C D get columns 5, 3, 5, 7 and rows 3, 2, 1, 2, a
                        ' diamond with C on top, B and D on row 2 and A at the bottom, matching
                        ' the plant rows.
                        If odwrót(nr) = "t" Then
                            wspH = "5357"
                            wspV = "3212"
                            plant(nr, 1) = Mid(wyraz3, 5, 2)
                            plant(nr, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 7, 2)
                            plant(nr, 3) = Mid(wyraz3, 1, 2)
                            wyraz1 = "53500"
                            wyraz2 = "57500"
                        ElseIf odwrót(nr) = "n" Then
                            wspH = "4466"
                            wspV = "2112"
                            plant(nr, 1) = Mid(wyraz3, 3, 2) & Mid(wyraz3, 5, 2)
                            plant(nr, 2) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 7, 2)
                            wyraz1 = "44000"
                            wyraz2 = "66000"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 5 Then
                        If odwrót(nr) = "n" Then
                            wspH = "43576"
                            wspV = "32123"
                            plant(nr, 1) = Mid(wyraz3, 5, 2)
                            plant(nr, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 7, 2)
                            plant(nr, 3) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 9, 2)
                            wyraz1 = "53400"
                            wyraz2 = "57600"
                        ElseIf odwrót(nr) = "t" Then
                            wspH = "53467"
                            wspV = "32112"
                            plant(nr, 1) = Mid(wyraz3, 5, 2) & Mid(wyraz3, 7, 2)
                            plant(nr, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 9, 2)
                            plant(nr, 3) = Mid(wyraz3, 1, 2)
                            wyraz1 = "43500"
                            wyraz2 = "67500"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 6 Then
                        If odwrót(nr) = "n" Then
                            wspH = "434676"
                            wspV = "321123"
                            plant(nr, 1) = Mid(wyraz3, 5, 2) & Mid(wyraz3, 7, 2)
                            plant(nr, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 9, 2)
                            plant(nr, 3) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 11, 2)
                            wyraz1 = "43400"
                            wyraz2 = "67600"
                        ElseIf odwrót(nr) = "t" Then
                            wspH = "533577"
                            wspV = "432123"
                            plant(nr, 1) = Mid(wyraz3, 7, 2)
                            plant(nr, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 9, 2)
                            plant(nr, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 11, 2)
                            plant(nr, 4) = Mid(wyraz3, 1, 2)
                            wyraz1 = "53350"
                            wyraz2 = "57750"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 7 Then
                        If odwrót(nr) = "n" Then
                            wspH = "4335776"
                            wspV = "4321234"
                            plant(nr, 1) = Mid(wyraz3, 7, 2)
                            plant(nr, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 9, 2)
                            plant(nr, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 11, 2)
                            plant(nr, 4) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 13, 2)
                            wyraz1 = "53340"
                            wyraz2 = "57760"
                        ElseIf odwrót(nr) = "t" Then
                            wspH = "5334677"
                            wspV = "4321123"
                            plant(nr, 1) = Mid(wyraz3, 7, 2) & Mid(wyraz3, 9, 2)
                            plant(nr, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 11, 2)
                            plant(nr, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 13, 2)
                            plant(nr, 4) = Mid(wyraz3, 1, 2)
                            wyraz1 = "43350"
                            wyraz2 = "67750"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 8 Then
                        If odwrót(nr) = "n" Then
                            wspH = "43346776"
                            wspV = "43211234"
                            plant(nr, 1) = Mid(wyraz3, 7, 2) & Mid(wyraz3, 9, 2)
                            plant(nr, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 11, 2)
                            plant(nr, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 13, 2)
                            plant(nr, 4) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 15, 2)
                            wyraz1 = "43340"
                            wyraz2 = "67760"
                        ElseIf odwrót(nr) = "t" Then
                            wspH = "53235787"
                            wspV = "54321234"
                            plant(nr, 1) = Mid(wyraz3, 9, 2)
                            plant(nr, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 11, 2)
                            plant(nr, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 13, 2)
                            plant(nr, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 15, 2)
                            plant(nr, 5) = Mid(wyraz3, 1, 2)
                            wyraz1 = "53235"
                            wyraz2 = "57875"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 9 Then
                        If odwrót(nr) = "n" Then
                            wspH = "432357876"
                            wspV = "543212345"
                            plant(nr, 1) = Mid(wyraz3, 9, 2)
                            plant(nr, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 11, 2)
                            plant(nr, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 13, 2)
                            plant(nr, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 15, 2)
                            plant(nr, 5) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 17, 2)
                            wyraz1 = "53234"
                            wyraz2 = "57876"
                        ElseIf odwrót(nr) = "t" Then
                            wspH = "532346787"
                            wspV = "543211234"
                            plant(nr, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2)
                            plant(nr, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 13, 2)
                            plant(nr, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 15, 2)
                            plant(nr, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 17, 2)
                            plant(nr, 5) = Mid(wyraz3, 1, 2)
                            wyraz1 = "43235"
                            wyraz2 = "67875"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 10 Then
                        If odwrót(nr) = "t" Then
                            wspH = "5433456776"
                            wspV = "5542111245"
                            plant(nr, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2) & Mid(wyraz3, 13, 2)
                            plant(nr, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 15, 2)
                            plant(nr, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 17, 2)
                            plant(nr, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 19, 2)
                            plant(nr, 5) = Mid(wyraz3, 1, 2)
                            wyraz1 = "43235"
                            wyraz2 = "67875"
                        ElseIf odwrót(nr) = "n" Then
                            wspH = "4323467876"
                            wspV = "5432112345"
                            plant(nr, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2)
                            plant(nr, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 13, 2)
                            plant(nr, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 15, 2)
                            plant(nr, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 17, 2)
                            plant(nr, 5) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 19, 2)
                            wyraz1 = "43234"
                            wyraz2 = "67876"
                        End If
                    ElseIf Len(nadcykl(nr)) / 2 = 11 Then
                        wspH = "54323467876"
                        wspV = "55432112345"
                        plant(nr, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2) & Mid(wyraz3, 13, 2)
                        plant(nr, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 15, 2)
                        plant(nr, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 17, 2)
                        plant(nr, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 19, 2)
                        plant(nr, 5) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 21, 2)
                        wyraz1 = "43234"
                        wyraz2 = "67876"
                    ElseIf Len(nadcykl(nr)) / 2 = 12 Then
                        wspH = "543234567876"
                        wspV = "554321112345"
                        plant(nr, 1) = Mid(wyraz3, 11, 2) & Mid(wyraz3, 13, 2) & Mid(wyraz3, 15, 2)
                        plant(nr, 2) = Mid(wyraz3, 9, 2) & "XXXX" & Mid(wyraz3, 17, 2)
                        plant(nr, 3) = Mid(wyraz3, 7, 2) & "XXXXXX" & Mid(wyraz3, 19, 2)
                        plant(nr, 4) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 21, 2)
                        plant(nr, 5) = Mid(wyraz3, 3, 2) & Mid(wyraz3, 1, 2) & Mid(wyraz3, 23, 2)
                        wyraz1 = "43234"
                        wyraz2 = "67876"
                    End If

                    ' Decode the edge digits, a 0 meaning column 5: -5 * CShort(True) adds 5.
                    ' "54000" gives pol 5, 4, 5, 5, 5.
                    For jk As Byte = 1 To 5
                        pol(jk) = Val(Mid(wyraz1, jk, 1)) - 5 * CShort(Val(Mid(wyraz1, jk, 1)) = 0)
                        gran2(jk) = Val(Mid(wyraz2, jk, 1)) - 5 * CShort(Val(Mid(wyraz2, jk, 1)) = 0)
                    Next jk

                    ' Rows below the template start with both edges on the centre column 5.
                    For jk As Byte = 6 To 12
                        pol(jk) = 5 : gran2(jk) = 5
                    Next jk

                    ' Place the loop members from the template; a marks placed bodies, done counts
                    ' members per row, pionek keeps the largest row number, and lewa and prawa the
                    ' outer columns.
                    pionek = 1
                    lewa = 5 : prawa = 5
                    For ja As Byte = 1 To Len(nadcykl(nr)) / 2
                        l2 = Mid(nadcykl(nr), 2 * ja - 1, 2)
                        Hor(nr, l2) = Mid(wspH, ja, 1)
                        Ver(nr, l2) = Mid(wspV, ja, 1)
                        a(l2) = 1
                        done(nr, Ver(nr, l2)) = done(nr, Ver(nr, l2)) + 1
                        If Ver(nr, l2) > pionek Then pionek = Ver(nr, l2)
                        If Hor(nr, l2) < lewa Then
                            lewa = Hor(nr, l2)
                        ElseIf Hor(nr, l2) > prawa Then
                            prawa = Hor(nr, l2)
                        End If
                    Next ja

                    ' Hang each member's direct branches (px bodies) one row below it, spread
                    ' around its column; ij, read after lokuj, is the loop position handled in
                    ' this pass.
                    For ja As Byte = 1 To Len(py(nr))
                        Call lokuj(nr, ja)
                        If Mid(py(nr), ij, 1) <> "0" Then
                            l1 = Mid(nadcykl(nr), 2 * ij - 1, 2)
                            ' lk is the member's branch count from py and ik numbers the branches
                            ' 1..lk; ik - (lk + 1)/2 centres them, e.g. lk = 3 gives -1, 0, 1.
                            If Val(Mid(py(nr), ij, 1)) > 0 Then
                                lk = Mid(py(nr), ij, 1)
                                ik = 1
                                For jj = 1 To Len(px(nr)) / 2
                                    l2 = Mid(px(nr), 2 * jj - 1, 2)
                                    If wla(l2) = l1 And a(l2) = 0 Then
                                        Ver(nr, l2) = Ver(nr, l1) + 1
                                        ' Spacing is 1 for up to three branches and 2/3 for more.
                                        krok = 1 + (1 / 3) * CShort(lk > 3)
                                        skok = 0
                                        If ij = 1 Then
                                            ' First member: spacing is scaled by 4/3 in
                                            ' orientation "t" with fewer than four branches; lk =
                                            ' 2 then puts them at -2/3 and +2/3 around the member.
                                            Hor(nr, l2) = Hor(nr, l1) + (1 - CShort(odwrót(nr) = "t" And lk < 4) / 3) * krok * (ik - (lk + 1) / 2)
                                        ElseIf ij = Len(nadcykl(nr)) / 2 And odwrót(nr) = "n" Then
                                            ' Last member in orientation "n": skok and skik, read
                                            ' after SprawdzHoryzont, give the shift and the
                                            ' spacing.
                                            Call SprawdzHoryzont(nr, krok)
                                            Hor(nr, l2) = skok + Hor(nr, l1) + skik * (ik - (lk + 1) / 2)
                                        ElseIf Ver(nr, l1) = 1 And (Len(nadcykl(nr)) / 2 = 3 And odwrót(nr) = "n" Or Len(nadcykl(nr)) / 2 = 4 And odwrót(nr) = "t" Or Len(nadcykl(nr)) / 2 > 4) Then
                                            wew(l2) = 1
                                            Call SprawdzHoryzont(nr, krok)
                                            Hor(nr, l2) = Hor(nr, l1) + skik * (ik - (lk + 1) / 2)
                                        ElseIf Ver(nr, l1) = 1 And Len(nadcykl(nr)) / 2 Mod 2 = 0 And odwrót(nr) = "n" And (ij = Len(nadcykl(nr)) / 4 Or ij = Len(nadcykl(nr)) / 4 + 1) Then
                                            ' Members on row 1 in the middle of an even "n" loop
                                            ' push branches outward by 1.5 per branch: column 4
                                            ' gives 2.5 then 1, column 6 gives 7.5 then 9.
                                            Hor(nr, l2) = Hor(nr, l1) + (3 / 2) * ik * CShort(Hor(nr, l1) < 5) - (3 / 2) * ik * CShort(Hor(nr, l1) > 5)
                                        ElseIf (ij = 2 Or ij = Len(nadcykl(nr)) / 2) And odwrót(nr) = "t" Then
                                            ' Second and last members in "t": shift by (1 + 3(ik -
                                            ' 1))/3, left for the second member and right for the
                                            ' last, or by ik whole columns for a three-member
                                            ' loop; four members give -1/3 then -4/3 for the
                                            ' second.
                                            Hor(nr, l2) = Hor(nr, l1) + (1 - 2 * CShort(Len(nadcykl(nr)) / 2 = 3) + 3 * (ik - 1)) / 3 * CShort(ij = 2) - (1 - 2 * CShort(Len(nadcykl(nr)) / 2 = 3) + 3 * (ik - 1)) / 3 * CShort(ij = Len(nadcykl(nr)) / 2)
                                        ElseIf (ij = 2 Or ij = Len(nadcykl(nr)) / 2 - 1) And odwrót(nr) = "n" Then
                                            ' Second and second-to-last members in "n": shift by
                                            ' 2/3, 5/3 and so on, left for the second member and
                                            ' right for the other.
                                            Hor(nr, l2) = Hor(nr, l1) + (2 + 3 * (ik - 1)) / 3 * CShort(ij = 2) - (2 + 3 * (ik - 1)) / 3 * CShort(ij = Len(nadcykl(nr)) / 2 - 1)
                                        Else
                                            ' Otherwise move ik columns away from the centre
                                            ' column 5; a member on column 5 keeps its branches on
                                            ' that column.
                                            Hor(nr, l2) = Hor(nr, l1) + ik * CShort(Hor(nr, l1) < 5) - ik * CShort(Hor(nr, l1) > 5)
                                        End If
                                        a(l2) = 1
                                        ' Widen the row's recorded edges to cover the new body.
                                        If Hor(nr, l2) < pol(Ver(nr, l2)) Then pol(Ver(nr, l2)) = Hor(nr, l2)
                                        If Hor(nr, l2) > gran2(Ver(nr, l2)) Then gran2(Ver(nr, l2)) = Hor(nr, l2)
                                        If ik = lk Then Exit For
                                        ik = ik + 1
                                    End If
                                Next jj
                            End If
                        End If
                    Next ja

                    wyraz = ""
                    ' Second tier: each px body hangs its own ruled bodies from hy one row lower,
                    ' lk taken from its ileplanet tally.
                    If ilepo(nr) > 0 Then
                        For jj = 1 To Len(px(nr)) / 2
                            l1 = Mid(px(nr), 2 * jj - 1, 2)
                            lk = ileplanet(l1)
                            ' CShort(lk < 4) is -1 for small counts, so spacing is 1 below four
                            ' children and 2/3 otherwise.
                            krok = 0.6666666666666666 - 0.3333333333333333 * CShort(lk < 4)
                            ik = 1
                            For jc As Byte = 1 To ilepo(nr)
                                If lk = 0 Then Exit For
                                l2 = Mid(hy(nr), 2 * jc - 1, 2)
                                If wla(l2) = l1 And a(l2) = 0 Then
                                    Ver(nr, l2) = Ver(nr, l1) + 1
                                    ' Children inherit the parent's wew flag.
                                    wew(l2) = wew(l1)
                                    Call SprawdzHoryzont(nr, krok)
                                    Hor(nr, l2) = skok + Hor(nr, l1) + skik * (ik - (lk + 1) / 2)
                                    a(l2) = 1
                                    ' Prepending puts later-placed bodies at the front of the row
                                    ' string.
                                    plant(nr, Ver(nr, l2)) = Mid(ng, 2 * l2 + 1, 2) & plant(nr, Ver(nr, l2))
                                    If Hor(nr, l2) < pol(Ver(nr, l2)) Then
                                        pol(Ver(nr, l2)) = Hor(nr, l2)
                                    ElseIf Hor(nr, l2) > gran2(Ver(nr, l2)) Then
                                        gran2(Ver(nr, l2)) = Hor(nr, l2)
                                    End If
                                    ik = ik + 1
                                    ' wyraz collects the hy bodies placed so far; the loop below
                                    ' runs until it matches hy in length.
                                    wyraz = wyraz & Mid(hy(nr), 2 * jc - 1, 2)
                                End If
                            Next jc
                        Next jj
                    End If

                    If ilepo(nr) > 0 Then
                        ' Place the remaining hy bodies level by level: split hy into placed and
                        ' unplaced, then hang each unplaced body under its placed ruler, repeating
                        ' until every hy body is placed.
                        Do While Len(wyraz) <> Len(hy(nr))
                            wyraz = "" : wyraz0 = ""
                            For jc As Byte = 1 To Len(hy(nr)) / 2
                                If a(CShort(Mid(hy(nr), 2 * jc - 1, 2))) = 0 Then
                                    wyraz0 = wyraz0 & Mid(hy(nr), 2 * jc - 1, 2)
                                Else
                                    wyraz = wyraz & Mid(hy(nr), 2 * jc - 1, 2)
                                End If
                            Next jc
                            For jc As Byte = 1 To Len(hy(nr)) / 2
                                l1 = Mid(hy(nr), 2 * jc - 1, 2)
                                lk = ileplanet(l1)
                                ik = 1
                                For jd As Byte = 1 To Len(wyraz0) / 2
                                    l2 = Mid(wyraz0, 2 * jd - 1, 2)
                                    If wla(l2) = l1 And a(l1) = 1 Then
                                        Ver(nr, l2) = Ver(nr, l1) + 1
                                        krok = 2 / 3
                                        Call SprawdzHoryzont(nr, krok)
                                        Hor(nr, l2) = skok + Hor(nr, l1) + skik * (ik - (lk + 1) / 2)
                                        a(l2) = 1
                                        plant(nr, Ver(nr, l2)) = Mid(ng, 2 * l2 + 1, 2) & plant(nr, Ver(nr, l2))
                                        If Hor(nr, l2) < pol(Ver(nr, l2)) Then pol(Ver(nr, l2)) = Hor(nr, l2)
                                        If Hor(nr, l2) > gran2(Ver(nr, l2)) Then gran2(Ver(nr, l2)) = Hor(nr, l2)
                                        wyraz = wyraz & Mid(wyraz0, 2 * jd - 1, 2)
                                        ik = ik + 1
                                    End If
                                Next jd
                            Next jc
                        Loop
                    End If

                    ' With a template the rows start at 1; i becomes the largest row of any
                    ' included body.
                    j = 1 : i = 0
                    For pl As Byte = 1 To 12
                        If Ver(nr, pl) > i And Not (pl = 9 And Not tylkousuw Or pl = 10 And Not przesuniecie0 _
                            Or pl = 11 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
                            Or pl = 6 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysCer Or Not zlikw) _
                            Or pl = 12 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysEri Or Not usuw)) Then
                            i = Ver(nr, pl)
                        End If
                    Next pl
                Else
                    ' No loop: wyraz3 is emptied and i and j keep the level extremes from the
                    ' walk.
                    wyraz3 = ""
                End If

                poziom(nr) = 0
                winda(nr) = 0
                num1 = 5 : num2 = 5 : num3 = 0
                ' Renumber the used levels j..i as rows 1..i - j + 1 and compute each body's
                ' vertical position; levels 11 to 14 give 4 rows 16.4 units apart (82 / 5).
                For wiersz As Byte = 1 To i - j + 1
                    For pl As Byte = 1 To 12
                        If Not (pl = 9 And Not tylkousuw Or pl = 10 And Not przesuniecie0 _
                            Or pl = 11 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
                            Or pl = 6 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysCer Or Not zlikw) _
                            Or pl = 12 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysEri Or Not usuw)) Then
                            If Ver(nr, pl) = j + wiersz - 1 Then
                                Ver(nr, pl) = wiersz
                                ' The first correction adds 3 for four-member "n" loops with six
                                ' or more rows, and for three-member "t" loops and loopless
                                ' components with seven or more; for loops over nine members the
                                ' centre column is lifted by 1 on row 1 and lowered by 1 on row 5.
                                wspy(nr, pl) = 82 / (i - j + 2) * Ver(nr, pl) _
                                    - 3 * CShort(Len(nadcykl(nr)) / 2 = 4 And odwrót(nr) = "n" And i - j > 4 Or Len(nadcykl(nr)) / 2 = 3 And odwrót(nr) = "t" And i - j > 5 Or nadcykl(nr) = "" And i - j > 5) _
                                    - 1 * CShort(Len(nadcykl(nr)) / 2 > 9 And Hor(nr, pl) = 5) * (CShort(wiersz = 1) - CShort(wiersz = 5))
                            End If
                        End If
                    Next pl
                    ' Shift the row strings to match the renumbering.
                    plant(nr, wiersz) = plant(nr, j + wiersz - 1)
                    If nadcykl(nr) = "" Then
                        ' No loop: the widest row, counted in bodies, sets the width poziom and
                        ' its row index winda.
                        If Len(plant(nr, wiersz)) / 2 > poziom(nr) Then
                            poziom(nr) = Len(plant(nr, wiersz)) / 2
                            winda(nr) = wiersz
                        End If
                    Else
                        If pol(wiersz) < num1 Then num1 = pol(wiersz)
                        If gran2(wiersz) > num2 Then num2 = gran2(wiersz)
                        ' With a loop, width comes from the column span: num1 3 and num2 7 give
                        ' poziom 3.
                        If num2 - num1 > poziom(nr) Then poziom(nr) = (num2 - num1) / 2 + 1
                        If Len(plant(nr, wiersz)) / 2 > num3 Then num3 = Len(plant(nr, wiersz)) / 2
                    End If
                Next wiersz
                If nadcykl(nr) <> "" Then
                    lewyskraj(nr) = num1
                    ' winda is 2, plus one each for more than 4, 6 and 8 members, plus one for "t"
                    ' loops of 4, 6 or 8; 7 members in "n" give 4, and 4 in "t" give 3.
                    winda(nr) = 2 - CShort(Len(nadcykl(nr)) / 2 > 4) - CShort(Len(nadcykl(nr)) / 2 > 6) - CShort(Len(nadcykl(nr)) / 2 > 8) _
                        - CShort(odwrót(nr) = "t" And (Len(nadcykl(nr)) / 2 = 4 Or Len(nadcykl(nr)) / 2 = 6 Or Len(nadcykl(nr)) / 2 = 8))
                End If

                ' szero, najszer and pion keep this component's width, key row and row count.
                szero(nr) = poziom(nr)
                najszer(nr) = winda(nr)
                pion(nr) = i - j + 1
                ' Components sit side by side: each starts at x and x grows by its width plus 1,
                ' so widths 3 and 2 give offsets 0 and 4 and x = 7.
                przesungraf(nr) = x
                x = x + poziom(nr) + 1
                ' Horizontal and vertical units: 91 over the total width so far, 82 over the row
                ' count plus one; recomputed per component, so the last one reflects the full
                ' width, and x = 7 gives 13.
                skok = 91 / x
                skopion = 82 / (i - j + 2)
                lista(nr + 1) = ""
                ' Bodies still unplaced form the next component's pair list, using the ruler
                ' remembered in wla.
                If li < 12 - p Then
                    For pl As Byte = 1 To 12
                        If c(pl) = 0 And Not (pl = 9 And Not tylkousuw Or pl = 10 And Not przesuniecie0 _
                            Or pl = 11 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not przesuniecie2) _
                            Or pl = 6 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysCer Or Not zlikw) _
                            Or pl = 12 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysEri Or Not usuw)) Then
                            lista(nr + 1) = lista(nr + 1) & Mid(ng, 2 * pl + 1, 2) & Mid(ng, 2 * wla(pl) + 1, 2)
                        End If
                    Next pl
                Else
                    ' lp keeps the number of components for this chart.
                    lp = nr
                    Exit For
                End If
            Next nr
            For ia As Byte = 1 To 12
                a(ia) = 0
            Next ia
            ' A single component without a loop whose top row holds one body stores that body's
            ' code in dyspoz(wykres).
            If lp = 1 And nadcykl(1) = "" And Len(plant(1, 1)) / 2 = 1 Then dyspoz(wykres) = plant(1, 1)
            ' Draw chart wykres on graph before the next chart resets the shared arrays.
            Call dyspozytorzyGraf(wykres, graph)
        Next wykres
        ' Restore the rulership table changed by the visibility and conflict steps.
        For ia As Byte = 1 To 12
            ds(1, ia) = ds1(1, ia)
            ds(2, ia) = ds1(2, ia)
        Next ia
        ' Put back the caller's mode and reload the rulership data for it.
        If iDruk12 <> iDruk(9) Then
            iDruk(9) = iDruk12
            WczytajWladztwo()
        End If
    End Sub

End Module
