' Finds multi-point aspect figures between two sets of chart points, after printing a heading for
' the current horoskop mode. The code labels the first-code side "tranzyt" and the second-code
' side "radix". FiguryTranzytoweDuze prunes the shared 18-by-18 matrices av, avrad and avtra and
' the record lists trasp(1..18) down to the enabled points, then runs one labelled pass per figure
' shape. Each pass appends matches to the parallel arrays figpla (name), figtra and figrad
' (strings of two-character codes), counted by lp. lp is reset before the stellium pass, and the
' "wachlarz" step must follow that pass because it extends the stellia already stored.
Partial Module Proced



    ''' <summary>
    ''' Works entirely through module-level state. trasp, av, avrad and avtra are overwritten in
    ''' place, so a second call without rebuilding them sees already-pruned data. Results are left
    ''' in figpla, figtra and figrad for indexes 1 to lp. Most steps test one group of modes:
    ''' horoskop "tranzyty", "szukAspPla", "szukAspDom", lw "k" with horoskop ending in "Tra", and,
    ''' from the matrix pruning on, also "partner". In mode "figuryTranzyt" each figure pass runs
    ''' only when its chkFigura_fig option is set.
    ''' </summary>
    Sub FiguryTranzytoweDuze(ByVal graph As Graphics)

        ' Scratch strings for the code sort in the stellium and wielki sekstyl passes. The size of
        ' 1000 matches the threshold at which the growth checks below start enlarging the figure
        ' arrays.
        Dim x3(1000) As String
        ' jk, l0, n0 and p0 hold first codes and j0, m0, o0 and q0 hold second codes of up to four
        ' records compared at once. Byte is enough because the pruning below keeps every surviving
        ' code at 18 or less.
        Dim jk As Byte, j0 As Byte, l0 As Byte, m0 As Byte, n0 As Byte, o0 As Byte, p0 As Byte, q0 As Byte
        Dim n1 As Short, n2 As Short, n3 As Byte, n4 As Byte, p1 As Short, p2 As Short, krok As Short

        wyraz = trasp(1) : AktForm = 1
        hName("Arial") : hSize(9)
        lu = 1
        ' Chooses the heading. The transit-type modes get the sub-heading block here and their
        ' title further down. "partner" gets its own title. Any other mode, such as
        ' "figuryTranzyt", prints nothing and only refreshes the main form's menu captions with
        ' the current-date text and the value of li.
        If horoskop = "tranzyty" Or _
        (lw = "k" And Right(horoskop, 3) = "Tra") Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Then

            podglowka(graph)

        ElseIf horoskop = "partner" Then
            ' The partner comparison runs on the data held in avpam. Every av cell in 1..18 is
            ' exchanged with avpam, and nothing in this routine exchanges them back, so av keeps
            ' the swapped contents after it returns.
            For p1 = 1 To 18
                For p2 = 1 To 18
                    swapInt(av(p1, p2), avpam(p1, p2))
                Next p2, p1
            ' VB converts a True condition to -1. So when orient And Not drukuj is True, the
            ' column is 34 + 43 = 77 instead of 34. The same 43-column shift is applied to every
            ' heading line below.
            hlocate(1, 33 - 43 * (orient And Not drukuj))
            ow = kolumna : wstawLogo(graph)
            hprint("F I G U R Y   P O R Ó W N A W C Z E", graph)
            podglowka(graph)

        Else
            datybiezInfo()
            frmAstrolog.mnuInfo.Text = databiez
            frmAstrolog.mnuCzas.Text = "znalezione figury : " & Str(li)
            frmAstrolog.menuForm.Refresh()

        End If
        If horoskop = "tranzyty" Or _
        (lw = "k" And Right(horoskop, 3) = "Tra") Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Then
            ' The transit heading puts the title on row 1 and a subject line on row 4. In lw "k"
            ' modes ending in "Tra", the current-date text is printed four columns further right.
            ' Otherwise osobaA1 is printed when it is set. Failing that, osobaA2, an empty line
            ' and then osobaA3 are printed.
            hlocate(1, 34 - 43 * (orient And Not drukuj))
            ow = kolumna : wstawLogo(graph)
            hprint("F I G U R Y   T R A N Z Y T O W E", graph)
            hlocate(4, 34 - 43 * (orient And Not drukuj))
            If lw = "k" And Right(horoskop, 3) = "Tra" Then
                hlocate(4, 38 - 43 * (orient And Not drukuj))
                datybiez() : hprint(databiez, graph)
            ElseIf osobaA1 <> Nothing Then
                hprint(osobaA1, graph)
            Else
                hprint(osobaA2, graph)
                hprint("", graph)
                ' Keeps the row held in wiersz and only restores the heading column, so osobaA3
                ' starts under osobaA2 rather than at the column left after the empty print.
                hlocate(wiersz, 34 - 43 * (orient And Not drukuj))
                hprint(osobaA3, graph)
            End If
        End If
        '
        For p1 = 1 To 18
            ' Removes each optional point that is switched off by zeroing its cells. In this first
            ' group the flag alone decides: avrad loses both the row and the column of the point,
            ' and avtra loses only its column, the second-code side. Indexes 13 and 14 share
            ' figAscMC, and 15 and 18 share figWez.
            If Not figCer Then
                avrad(p1, 6) = 0 : avrad(6, p1) = 0 : avtra(p1, 6) = 0
            End If
            If Not figEri Then
                avrad(p1, 12) = 0 : avrad(12, p1) = 0 : avtra(p1, 12) = 0
            End If
            If Not figAscMC Then
                avrad(p1, 13) = 0 : avrad(p1, 14) = 0 : avrad(13, p1) = 0 : avrad(14, p1) = 0
                avtra(p1, 13) = 0 : avtra(p1, 14) = 0
            End If
            If Not figWez Then
                avrad(p1, 15) = 0 : avrad(p1, 18) = 0 : avrad(15, p1) = 0 : avrad(18, p1) = 0
                avtra(p1, 15) = 0 : avtra(p1, 18) = 0
            End If
            If Not figCzK Then
                avrad(p1, 16) = 0 : avrad(16, p1) = 0 : avtra(p1, 16) = 0
            End If
            If Not figChi Then
                avrad(p1, 17) = 0 : avrad(17, p1) = 0 : avtra(p1, 17) = 0
            End If
            ' This second group clears the first-code side: the avtra row plus both the av row and
            ' column. Besides the flag, mode "figuryTranzyt" also drops a point whose pewu entry
            ' is False. VB evaluates And before Or, so the test reads Not flag Or (figuryTranzyt
            ' And Not pewu(n)).
            If Not figCer Or horoskop = "figuryTranzyt" And Not pewu(6) Then
                avtra(6, p1) = 0 : av(6, p1) = 0 : av(p1, 6) = 0
            End If
            If Not figEri Or horoskop = "figuryTranzyt" And Not pewu(12) Then
                avtra(p1, 12) = 0 : avtra(12, p1) = 0 : av(p1, 12) = 0 : av(12, p1) = 0
            End If
            If Not figAscMC Or horoskop = "figuryTranzyt" And Not pewu(13) Then
                avtra(13, p1) = 0 : av(p1, 13) = 0 : av(13, p1) = 0
            End If
            If Not figAscMC Or horoskop = "figuryTranzyt" And Not pewu(14) Then
                avtra(14, p1) = 0 : av(p1, 14) = 0 : av(14, p1) = 0
            End If
            If Not figWez Or horoskop = "figuryTranzyt" And Not pewu(15) Then
                avtra(15, p1) = 0 : avtra(18, p1) = 0 : av(p1, 15) = 0 : av(p1, 18) = 0 : av(15, p1) = 0 : av(18, p1) = 0
            End If
            If Not figCzK Or horoskop = "figuryTranzyt" And Not pewu(16) Then
                avtra(16, p1) = 0 : av(p1, 16) = 0 : av(16, p1) = 0
            End If
            If Not figChi Or horoskop = "figuryTranzyt" And Not pewu(17) Then
                avtra(17, p1) = 0 : av(p1, 17) = 0 : av(17, p1) = 0
            End If
        Next p1
        '
        For p1 = 1 To 18
            For p2 = 1 To 18
                ' Applies the per-point selection to the first-code side. In the grouped modes, a
                ' point p1 not chosen in WybranaPlaneta(1, ...) loses its avtra row and its av row
                ' and column; in "figuryTranzyt", pewu plays that role. Precedence makes this
                ' (group And Not selected) Or (figuryTranzyt And Not pewu).
                If (horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom") _
                And Not WybranaPlaneta(1, p1) _
                Or horoskop = "figuryTranzyt" And Not pewu(p1) Then
                    avtra(p1, p2) = 0 : av(p1, p2) = 0 : av(p2, p1) = 0
                Else
                    ' For kept rows, av(15,18) and av(18,15) are forced to 7 when figWez is on. If
                    ' point 18 is dropped, row 18 is processed after row 15 and zeroes this pair
                    ' again.
                    If p1 = 15 And p2 = 18 And figWez Then av(p1, p2) = 7 : av(p2, p1) = 7
                End If
            Next p2
        Next p1
        '
        For p1 = 1 To 18
            ' Rebuilds each list trasp(1..18) record by record into wyraz. A record is four
            ' characters: the first two hold a first code j and the last two a second code i. A
            ' record survives only when j is selected and at most 18, and i is neither a disabled
            ' optional point nor above 18. Survivors keep their original order.
            wyraz = ""
            ' Len / 4 is floating division. With whole four-character records it is exact, so a
            ' 12-character list gives three passes.
            For n1 = 1 To Len(trasp(p1)) / 4
                j = Mid(trasp(p1), 4 * n1 - 3, 2) : i = Mid(trasp(p1), 4 * n1 - 1, 2)
                If (horoskop = "tranzyty" Or lw = "k" And Right(horoskop, 3) = "Tra" _
                Or horoskop = "szukAspPla" Or horoskop = "szukAspDom") _
                And (Not WybranaPlaneta(1, j) Or Not WybranaPlaneta(1, j)) _
                Or horoskop = "figuryTranzyt" And Not pewu(j) Or j > 18 Then
                    ' wyraz = wyraz leaves the collected text unchanged, which drops this record.
                    wyraz = wyraz
                Else
                    If figAscMC = False And (i = 13 Or i = 14) Then
                        wyraz = wyraz
                    Else
                        If figWez = False And (i = 15 Or i = 18) Then
                            wyraz = wyraz
                        Else
                            If figCzK = False And i = 16 Then
                                wyraz = wyraz
                            Else
                                If figChi = False And i = 17 Then
                                    wyraz = wyraz
                                Else
                                    If i > 18 Then
                                        wyraz = wyraz
                                    Else
                                        ' Copies the full four-character record, so survivors keep
                                        ' exactly the stored format that later passes slice with
                                        ' Mid.
                                        wyraz = wyraz & Mid(trasp(p1), 4 * n1 - 3, 4)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next n1
            ' A list with no survivors becomes "", and every figure pass below checks for ""
            ' before scanning.
            trasp(p1) = wyraz
        Next p1
        '
        lp = 0
        '
        bez_pl_tra: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And (chkFigura_fig(0) Or chkFigura_fig(1)) Then
            ' Stellium pass. It runs when either chkFigura_fig(0) or (1) is set, because the
            ' "wachlarz" step below grows these entries. lp was reset to 0 just above, so entries
            ' start at index 1. Each list-1 record seeds one candidate at slot lp.
            If trasp(1) <> "" Then
                For p2 = 1 To Len(trasp(1)) / 4
                    lp = lp + 1
                    ' Past 1000, the arrays grow by one slot per new entry, and Preserve keeps
                    ' earlier entries. This pass also grows x3, because the sort below writes x3
                    ' at index lp.
                    If lp > 1000 Then
                        ReDim Preserve figtra(lp), figrad(lp), figpla(lp), x3(lp)
                    End If
                    jk = Mid(trasp(1), 4 * p2 - 3, 2) : j0 = Mid(trasp(1), 4 * p2 - 1, 2)
                    ' Right(Str(n), 2) gives a two-character code: Str puts a leading space before
                    ' a positive number, so 5 becomes " 5" and 12 stays "12". Fixed width lets Mid
                    ' step through a figure string two characters at a time.
                    figtra(lp) = Right(Str(jk), 2) : figrad(lp) = Right(Str(j0), 2)
                    ' Adds, in ascending index order, every other second-code point that avrad
                    ' links to the seed's second code with value 1. j0 itself is skipped so that
                    ' it appears only once.
                    For p1 = 1 To 18 : If p1 <> j0 And avrad(p1, j0) = 1 Then figrad(lp) = figrad(lp) & Right(Str(p1), 2)
                    Next p1
                    ' For every second code now in figrad, adds each first-code point with avtra
                    ' value 1 to it, except the seed jk. The figrad loop limit is fixed at start,
                    ' but figrad does not change inside it anyway.
                    For n3 = 1 To Len(figrad(lp)) / 2
                        i = Mid(figrad(lp), 2 * n3 - 1, 2)
                        For p1 = 1 To 18
                            If p1 <> jk And avtra(p1, i) = 1 Then
                                ' The search leaves n4 at count + 1 only when Exit For did not
                                ' fire, which is how duplicates are kept out. Example: with figtra
                                ' " 2 7" and p1 = 9, the loop runs 1 to 2 without a match, ends at
                                ' 3 = 2 + 1, and " 9" is appended.
                                For n4 = 1 To Len(figtra(lp)) / 2
                                    ij = Mid(figtra(lp), 2 * n4 - 1, 2)
                                    If p1 = ij Then Exit For
                                Next n4
                                If n4 = Len(figtra(lp)) / 2 + 1 Then figtra(lp) = figtra(lp) & Right(Str(p1), 2)
                            End If
                        Next p1
                    Next n3
                    ' A candidate is kept only when it has at least three points in total, e.g.
                    ' one first code plus two second codes gives 1 + 2 > 2. A plain pair is
                    ' discarded by taking lp back, so the next record reuses the slot.
                    If Len(figtra(lp)) / 2 + Len(figrad(lp)) / 2 > 2 Then
                        figpla(lp) = "stella" : x3(lp) = ""
                        ' Selection sort of figrad into ascending order. Each round keeps the
                        ' smallest code greater than the previous pick k1, with k2 starting at 18.
                        ' This relies on distinct codes of at most 18: 18 is never smaller than
                        ' k2, yet it is produced once all lower codes are used. Example: " 918 2"
                        ' becomes " 2 918".
                        k1 = 0
                        For n3 = 1 To Len(figrad(lp)) / 2
                            k2 = 18
                            For n4 = 1 To Len(figrad(lp)) / 2
                                i = Mid(figrad(lp), 2 * n4 - 1, 2) : If i < k2 And i > k1 Then k2 = i
                            Next n4
                            x3(lp) = x3(lp) & Right(Str(k2), 2) : k1 = k2
                        Next n3
                        ' The sorted copy replaces figrad, and x3 is cleared so the figtra sort
                        ' starts from empty text.
                        figrad(lp) = x3(lp) : x3(lp) = ""
                        k1 = 0
                        ' Sorts figtra the same way, so two candidates holding the same points
                        ' give identical strings whatever order the codes were found in.
                        For n3 = 1 To Len(figtra(lp)) / 2
                            k2 = 18
                            For n4 = 1 To Len(figtra(lp)) / 2
                                i = Mid(figtra(lp), 2 * n4 - 1, 2) : If i < k2 And i > k1 Then k2 = i
                            Next n4
                            x3(lp) = x3(lp) & Right(Str(k2), 2) : k1 = k2
                        Next n3
                        figtra(lp) = x3(lp)
                    Else
                        ' A discarded slot keeps its old strings, but the next accepted candidate
                        ' overwrites all three before use.
                        lp = lp - 1
                    End If
                Next p2
            End If
            ' Blanks the name of every later entry whose sorted figrad and figtra both equal those
            ' of an earlier entry. Different seeds that gather the same group of points can
            ' otherwise each add a copy.
            For n1 = 1 To lp
                For n2 = n1 + 1 To lp
                    If figpla(n2) <> "" Then
                        If figrad(n1) = figrad(n2) And figtra(n1) = figtra(n2) Then figpla(n2) = ""
                    End If
                Next n2
            Next n1
            '
            n2 = 0 : For n1 = 1 To lp
                If figpla(n1) <> "" Then n2 = n2 + 1 : figpla(n2) = figpla(n1) : figrad(n2) = figrad(n1) : figtra(n2) = figtra(n1)
            Next n1 : lp = n2
        End If
        '
        If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(1) Then
            ' Grows the stored stellia into a "wachlarz". For each second code ij in an entry, any
            ' second-code point with avrad value 7 to ij is appended to figrad, and any first-code
            ' point with avtra value 7 to ij is appended to figtra. Each is appended only when it
            ' is not already present, using the same count + 1 test. Nothing runs when list 7 is
            ' empty or no stellium was kept.
            If trasp(7) <> "" And lp > 0 Then
                For n1 = 1 To lp
                    ' The For limit is taken from figrad when the loop starts, so codes appended
                    ' during this entry are not expanded in turn. The duplicate searches do read
                    ' the current, longer strings.
                    For n2 = 1 To Len(figrad(n1)) / 2
                        ij = Mid(figrad(n1), 2 * n2 - 1, 2)
                        For p1 = 1 To 18
                            If avrad(p1, ij) = 7 Then
                                For n3 = 1 To Len(figrad(n1)) / 2
                                    ik = Mid(figrad(n1), 2 * n3 - 1, 2)
                                    If ik = p1 Then Exit For
                                Next n3
                                If n3 = Len(figrad(n1)) / 2 + 1 Then
                                    ' Appended codes go on the end without re-sorting. The rename
                                    ' is what later lets a grown entry survive when plain stellia
                                    ' are removed.
                                    figrad(n1) = figrad(n1) & Right(Str(p1), 2) : figpla(n1) = "wachlarz"
                                End If
                            End If
                        Next p1
                        For p1 = 1 To 18
                            If avtra(p1, ij) = 7 Then
                                For n3 = 1 To Len(figtra(n1)) / 2
                                    ik = Mid(figtra(n1), 2 * n3 - 1, 2)
                                    If ik = p1 Then Exit For
                                Next n3
                                If n3 = Len(figtra(n1)) / 2 + 1 Then
                                    figtra(n1) = figtra(n1) & Right(Str(p1), 2) : figpla(n1) = "wachlarz"
                                End If
                            End If
                        Next p1
                    Next n2
                Next n1
            End If
            '
            If horoskop = "figuryTranzyt" And Not chkFigura_fig(0) Then
                For n1 = 1 To lp
                    If figpla(n1) = "stella" Then figpla(n1) = ""
                Next n1
                '
                n2 = 0 : For n1 = 1 To lp
                    If figpla(n1) <> "" Then n2 = n2 + 1 : figpla(n2) = figpla(n1) : figrad(n2) = figrad(n1) : figtra(n2) = figtra(n1)
                Next n1 : lp = n2
            End If
        End If
        '
        trójkąt: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(2) Then
            ' Each trójkąt dynamiczny pass pairs two records from different lists in one of two
            ' ways. In the first, they share a first code (jk = l0) and their second codes are
            ' linked in avrad, giving one figtra code and two figrad codes. In the second, they
            ' share a second code (j0 = m0) and their first codes are linked in av, giving two
            ' figtra codes and one figrad code. Lists 4 and 5 need value 6.
            If trasp(4) <> "" And trasp(5) <> "" Then
                For n1 = 1 To Len(trasp(4)) / 4
                    jk = Mid(trasp(4), 4 * n1 - 3, 2) : j0 = Mid(trasp(4), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 6 Then
                            lp = lp + 1
                            ' Growth here covers only the three figure arrays. Entries from this
                            ' and the later two-record passes are stored in match order, neither
                            ' sorted nor checked for repeats.
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 6 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
            '
            If trasp(5) <> "" And trasp(6) <> "" Then
                ' Lists 5 and 6, linked by value 4, using the same two pairing tests.
                For n1 = 1 To Len(trasp(5)) / 4
                    jk = Mid(trasp(5), 4 * n1 - 3, 2) : j0 = Mid(trasp(5), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(6)) / 4
                        l0 = Mid(trasp(6), 4 * n2 - 3, 2) : m0 = Mid(trasp(6), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
            '
            If trasp(4) <> "" And trasp(6) <> "" Then
                ' Lists 4 and 6, linked by value 5. The shared-second-code test comes first here,
                ' which only changes the order in which entries are appended.
                For n1 = 1 To Len(trasp(4)) / 4
                    jk = Mid(trasp(4), 4 * n1 - 3, 2) : j0 = Mid(trasp(4), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(6)) / 4
                        l0 = Mid(trasp(6), 4 * n2 - 3, 2) : m0 = Mid(trasp(6), 4 * n2 - 1, 2)
                        If j0 = m0 And av(jk, l0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                        If jk = l0 And avrad(j0, m0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                    Next n2
                Next n1
            End If
        End If
        '
        trapez: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(3) Then
            ' Three-record trapez: n1 and n3 come from list 3 (n3 > n1, so each pair of list-3
            ' records is tried once) and n2 from list 5. With one common second code and three
            ' distinct first codes, av must give 3 for jk–l0, 7 for l0–n0 and 5 for jk–n0.
            If trasp(3) <> "" And trasp(5) <> "" Then
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        For n3 = n1 + 1 To Len(trasp(3)) / 4
                            n0 = Mid(trasp(3), 4 * n3 - 3, 2) : o0 = Mid(trasp(3), 4 * n3 - 1, 2)
                            If j0 = m0 And j0 = o0 And Not jk = l0 And Not jk = n0 And Not l0 = n0 _
                            And av(jk, l0) = 3 And av(l0, n0) = 7 And av(jk, n0) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "trapez"
                                figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                figrad(lp) = Right(Str(j0), 2)
                            End If
                            ' Mirror case: one common first code and three distinct second codes,
                            ' with the same three values tested in avrad.
                            If jk = l0 And jk = n0 And Not j0 = m0 And Not j0 = o0 And Not m0 = o0 _
                            And avrad(j0, m0) = 3 And avrad(m0, o0) = 7 And avrad(j0, o0) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "trapez"
                                figtra(lp) = Right(Str(jk), 2)
                                figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                            End If
                        Next n3
                        ' The same shape with the third record taken from list 7. Only the jk–l0
                        ' and l0–n0 links are tested, both needing value 3.
                        If trasp(7) <> "" Then
                            For n3 = 1 To Len(trasp(7)) / 4
                                n0 = Mid(trasp(7), 4 * n3 - 3, 2) : o0 = Mid(trasp(7), 4 * n3 - 1, 2)
                                If j0 = m0 And j0 = o0 And Not jk = l0 And Not jk = n0 And Not l0 = n0 _
                                And av(jk, l0) = 3 And av(l0, n0) = 3 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "trapez"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                    figrad(lp) = Right(Str(j0), 2)
                                End If
                                If jk = l0 And jk = n0 And Not j0 = m0 And Not j0 = o0 And Not m0 = o0 _
                                And avrad(j0, m0) = 3 And avrad(m0, o0) = 3 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "trapez"
                                    figtra(lp) = Right(Str(jk), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                                End If
                            Next n3
                        End If
                    Next n2
                Next n1
            End If
            '
            If trasp(3) <> "" And trasp(5) <> "" Then
                ' Four-record trapez: two first codes jk, l0 and two second codes j0, o0 form a
                ' rectangle of records. jk–j0 and l0–o0 come from list 3, and l0–j0 and jk–o0 from
                ' list 5. The equalities j0 = m0, jk = n0, l0 = p0 and o0 = q0 tie the four
                ' records together, and the cross links must be av(jk, l0) = 3 and avrad(j0, o0) =
                ' 7.
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        For n3 = n2 + 1 To Len(trasp(5)) / 4
                            n0 = Mid(trasp(5), 4 * n3 - 3, 2) : o0 = Mid(trasp(5), 4 * n3 - 1, 2)
                            For n4 = n1 + 1 To Len(trasp(3)) / 4
                                p0 = Mid(trasp(3), 4 * n4 - 3, 2) : q0 = Mid(trasp(3), 4 * n4 - 1, 2)
                                If j0 = m0 And Not jk = l0 And o0 = q0 And Not j0 = o0 And jk = n0 And l0 = p0 _
                                And av(jk, l0) = 3 And avrad(j0, o0) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "trapez"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                End If
                            Next n4
                            ' Variant with the fourth record l0–o0 taken from list 7, and
                            ' avrad(j0, o0) needing 3 instead of 7.
                            If trasp(7) <> "" Then
                                For n4 = 1 To Len(trasp(7)) / 4
                                    p0 = Mid(trasp(7), 4 * n4 - 3, 2) : q0 = Mid(trasp(7), 4 * n4 - 1, 2)
                                    If j0 = m0 And Not jk = l0 And o0 = q0 And Not j0 = o0 And jk = n0 And l0 = p0 _
                                    And av(jk, l0) = 3 And avrad(j0, o0) = 3 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "trapez"
                                        figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                        figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                    End If
                                Next n4
                            End If
                        Next n3
                    Next n2
                Next n1
            End If
        End If
        '
        półkrzyż: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(4) Then
            ' Półkrzyż from a list-4 record and a list-7 record. A shared first code needs avrad
            ' value 4 between the two second codes; a shared second code needs av value 4 between
            ' the two first codes.
            If trasp(4) <> "" And trasp(7) <> "" Then
                For n1 = 1 To Len(trasp(4)) / 4
                    jk = Mid(trasp(4), 4 * n1 - 3, 2) : j0 = Mid(trasp(4), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
                ' Then pairs of list-4 records (n2 > n1, so each pair once), linked by value 7 in
                ' the same two ways.
                For n1 = 1 To Len(trasp(4)) / 4
                    jk = Mid(trasp(4), 4 * n1 - 3, 2) : j0 = Mid(trasp(4), 4 * n1 - 1, 2)
                    For n2 = n1 + 1 To Len(trasp(4)) / 4
                        l0 = Mid(trasp(4), 4 * n2 - 3, 2) : m0 = Mid(trasp(4), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
        End If
        '
        krzyż: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(5) Then
            ' Three-record krzyż from lists 4, 7 and 4. One shared second code needs av values 4,
            ' 4 and 7 among three distinct first codes; the mirror case tests the same values in
            ' avrad.
            If trasp(4) <> "" And trasp(7) <> "" Then
                For n1 = 1 To Len(trasp(4)) / 4
                    jk = Mid(trasp(4), 4 * n1 - 3, 2) : j0 = Mid(trasp(4), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        For n3 = n1 + 1 To Len(trasp(4)) / 4
                            n0 = Mid(trasp(4), 4 * n3 - 3, 2) : o0 = Mid(trasp(4), 4 * n3 - 1, 2)
                            If j0 = m0 And j0 = o0 And Not jk = l0 And Not jk = n0 And Not l0 = n0 _
                            And av(jk, l0) = 4 And av(l0, n0) = 4 And av(jk, n0) = 7 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "krzyż"
                                figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                figrad(lp) = Right(Str(j0), 2)
                            End If
                            If jk = l0 And jk = n0 And Not j0 = m0 And Not j0 = o0 And Not m0 = o0 _
                            And avrad(j0, m0) = 4 And avrad(m0, o0) = 4 And avrad(j0, o0) = 7 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "krzyż"
                                figtra(lp) = Right(Str(jk), 2)
                                figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                            End If
                        Next n3
                    Next n2
                Next n1
            End If
            ' Four-record krzyż entirely within list 4, with n1 < n2 < n3 < n4, so each set of
            ' four records is tried in one order. The rectangle is jk–j0, l0–j0, jk–o0, l0–o0,
            ' with av(jk, l0) = 7 and avrad(j0, o0) = 7.
            If trasp(4) <> "" Then
                For n1 = 1 To Len(trasp(4)) / 4
                    jk = Mid(trasp(4), 4 * n1 - 3, 2) : j0 = Mid(trasp(4), 4 * n1 - 1, 2)
                    For n2 = n1 + 1 To Len(trasp(4)) / 4
                        l0 = Mid(trasp(4), 4 * n2 - 3, 2) : m0 = Mid(trasp(4), 4 * n2 - 1, 2)
                        For n3 = n2 + 1 To Len(trasp(4)) / 4
                            n0 = Mid(trasp(4), 4 * n3 - 3, 2) : o0 = Mid(trasp(4), 4 * n3 - 1, 2)
                            For n4 = n3 + 1 To Len(trasp(4)) / 4
                                p0 = Mid(trasp(4), 4 * n4 - 3, 2) : q0 = Mid(trasp(4), 4 * n4 - 1, 2)
                                If j0 = m0 And Not jk = l0 And o0 = q0 And Not j0 = o0 And jk = n0 And l0 = p0 _
                                And av(jk, l0) = 7 And avrad(j0, o0) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "krzyż"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                End If
                            Next n4
                        Next n3
                        ' Variant whose third and fourth records come from list 7 (n4 > n3), tied
                        ' to the two list-4 records by the equalities in the test, with av(jk, l0)
                        ' = 4 and avrad(j0, m0) = 4.
                        If trasp(7) <> "" Then
                            For n3 = 1 To Len(trasp(7)) / 4
                                n0 = Mid(trasp(7), 4 * n3 - 3, 2) : o0 = Mid(trasp(7), 4 * n3 - 1, 2)
                                For n4 = n3 + 1 To Len(trasp(7)) / 4
                                    p0 = Mid(trasp(7), 4 * n4 - 3, 2) : q0 = Mid(trasp(7), 4 * n4 - 1, 2)
                                    If j0 = o0 And Not jk = l0 And m0 = q0 And Not j0 = m0 And jk = n0 And l0 = p0 _
                                    And av(jk, l0) = 4 And avrad(j0, m0) = 4 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "krzyż"
                                        figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                        figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                                    End If
                                Next n4
                            Next n3
                        End If
                    Next n2
                Next n1
            End If
        End If
        '
        wielki_trygon: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(6) Then
            ' Wielki trygon from pairs of list-5 records (n2 > n1). A shared first code needs
            ' avrad value 5 between the second codes; a shared second code needs av value 5
            ' between the first codes.
            If trasp(5) <> "" Then
                For n1 = 1 To Len(trasp(5)) / 4
                    jk = Mid(trasp(5), 4 * n1 - 3, 2) : j0 = Mid(trasp(5), 4 * n1 - 1, 2)
                    For n2 = n1 + 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "wielki trygon" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "wielki trygon" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
        End If
        '
        bumerang: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And (chkFigura_fig(7) Or chkFigura_fig(8)) Then
            ' Two list-6 records sharing a first code, with avrad value 3 between their second
            ' codes, form a base. wyraz is reused as a found flag. Each extension adds its own
            ' "bumerang" entry: either a first code with av value 7 to jk, or a list-7 record
            ' starting at jk, whose second code is appended. Only when no extension exists is the
            ' base stored as "palec boży".
            If trasp(6) <> "" Then
                For n1 = 1 To Len(trasp(6)) / 4
                    jk = Mid(trasp(6), 4 * n1 - 3, 2) : j0 = Mid(trasp(6), 4 * n1 - 1, 2)
                    For n2 = n1 + 1 To Len(trasp(6)) / 4
                        l0 = Mid(trasp(6), 4 * n2 - 3, 2) : m0 = Mid(trasp(6), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 3 Then
                            wyraz = ""
                            For n3 = 1 To 18
                                If av(jk, n3) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang" : figtra(lp) = Right(Str(jk), 2) & Right(Str(n3), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) : wyraz = "bumerang"
                                End If
                            Next n3
                            For n3 = 1 To Len(trasp(7)) / 4
                                ' CByte turns the list-7 record's first-code characters into a
                                ' number, so the comparison with the Byte jk is numeric.
                                If jk = CByte(Mid(trasp(7), 4 * n3 - 3, 2)) Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang" : figtra(lp) = Right(Str(jk), 2)
                                    ' This second code is copied from trasp(7) as stored rather
                                    ' than re-formatted with Str, so these figrad strings carry
                                    ' the record's own characters.
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Mid(trasp(7), 4 * n3 - 1, 2) : wyraz = "bumerang"
                                End If
                            Next n3
                            If wyraz = "" Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "palec boży" : figtra(lp) = Right(Str(jk), 2)
                                figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                            End If
                        End If
                        ' Mirror base: two list-6 records sharing a second code, with av value 3
                        ' between their first codes. Extensions come from list-7 records whose
                        ' second code equals j0 (their first code is appended to figtra), or from
                        ' second-code points with avrad value 7 to j0.
                        If j0 = m0 And av(jk, l0) = 3 Then
                            wyraz = ""
                            For n3 = 1 To Len(trasp(7)) / 4
                                If j0 = Val(Mid(trasp(7), 4 * n3 - 1, 2)) Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Mid(trasp(7), 4 * n3 - 3, 2)
                                    figrad(lp) = Right(Str(j0), 2) : wyraz = "bumerang"
                                End If
                            Next n3
                            For n3 = 1 To 18
                                If avrad(j0, n3) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(n3), 2) : wyraz = "bumerang"
                                End If
                            Next n3
                            If wyraz = "" Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "palec boży" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                figrad(lp) = Right(Str(j0), 2)
                            End If
                        End If
                    Next n2
                Next n1
                ' Second bumerang family: a list-3 record with a list-6 record, linked by value 6.
                ' With a shared first code, extensions hang off m0, the list-6 second code: list-7
                ' records ending at m0, or second codes with avrad 7 to m0.
                If trasp(3) <> "" Then
                    For n1 = 1 To Len(trasp(3)) / 4
                        jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                        For n2 = 1 To Len(trasp(6)) / 4
                            l0 = Mid(trasp(6), 4 * n2 - 3, 2) : m0 = Mid(trasp(6), 4 * n2 - 1, 2)
                            If jk = l0 And avrad(j0, m0) = 6 Then
                                wyraz = ""
                                For n3 = 1 To Len(trasp(7)) / 4
                                    If m0 = CByte(Mid(trasp(7), 4 * n3 - 1, 2)) Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang" : figtra(lp) = Right(Str(jk), 2) & Mid(trasp(7), 4 * n3 - 3, 2)
                                        figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) : wyraz = "bumerang"
                                    End If
                                Next n3
                                For n3 = 1 To 18
                                    If avrad(m0, n3) = 7 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang" : figtra(lp) = Right(Str(jk), 2)
                                        figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(n3), 2) : wyraz = "bumerang"
                                    End If
                                Next n3
                                If wyraz = "" Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "palec boży" : figtra(lp) = Right(Str(jk), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                                End If
                            End If
                            ' With a shared second code, extensions hang off l0, the list-6 first
                            ' code: first codes with av value 7 to l0, or list-7 records starting
                            ' at l0, whose second code is appended.
                            If j0 = m0 And av(jk, l0) = 6 Then
                                wyraz = ""
                                For n3 = 1 To 18
                                    If av(l0, n3) = 7 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang"
                                        figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n3), 2)
                                        figrad(lp) = Right(Str(j0), 2) : wyraz = "bumerang"
                                    End If
                                Next n3
                                For n3 = 1 To Len(trasp(7)) / 4
                                    If l0 = CByte(Mid(trasp(7), 4 * n3 - 3, 2)) Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                        figrad(lp) = Right(Str(j0), 2) & Mid(trasp(7), 4 * n3 - 1, 2) : wyraz = "bumerang"
                                    End If
                                Next n3
                                If wyraz = "" Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "palec boży" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2)
                                End If
                            End If
                        Next n2
                    Next n1
                End If
            End If
            ' Cleared after its use as the found flag.
            wyraz = ""
            ' Both shapes come out of one pass, so in "figuryTranzyt" the unwanted shape is
            ' removed afterwards. Without option 7, every "palec boży" goes; otherwise, without
            ' option 8, every "bumerang" goes. When neither option is set, the pass did not run at
            ' all.
            If horoskop = "figuryTranzyt" And Not chkFigura_fig(7) Then
                For n1 = 1 To lp
                    If figpla(n1) = "palec boży" Then figpla(n1) = ""
                Next n1
                '
                n2 = 0 : For n1 = 1 To lp
                    If figpla(n1) <> "" Then n2 = n2 + 1 : figpla(n2) = figpla(n1) : figrad(n2) = figrad(n1) : figtra(n2) = figtra(n1)
                Next n1 : lp = n2
            ElseIf horoskop = "figuryTranzyt" And Not chkFigura_fig(8) Then
                For n1 = 1 To lp
                    If figpla(n1) = "bumerang" Then figpla(n1) = ""
                Next n1
                '
                n2 = 0 : For n1 = 1 To lp
                    If figpla(n1) <> "" Then n2 = n2 + 1 : figpla(n2) = figpla(n1) : figrad(n2) = figrad(n1) : figtra(n2) = figtra(n1)
                Next n1 : lp = n2
            End If
        End If
        '
        latawiec: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(9) Then
            ' Three-record latawiec from lists 3, 7 and 3 (n3 > n1). One shared second code needs
            ' av value 5 on all three links among distinct first codes; the mirror case tests the
            ' same values in avrad.
            If trasp(3) <> "" And trasp(7) <> "" Then
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        For n3 = n1 + 1 To Len(trasp(3)) / 4
                            n0 = Mid(trasp(3), 4 * n3 - 3, 2) : o0 = Mid(trasp(3), 4 * n3 - 1, 2)
                            If j0 = m0 And j0 = o0 And m0 = o0 And Not jk = l0 And Not jk = n0 And Not l0 = n0 _
                            And av(jk, l0) = 5 And av(l0, n0) = 5 And av(jk, n0) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                figrad(lp) = Right(Str(j0), 2)
                            End If
                            If jk = l0 And jk = n0 And l0 = n0 And Not j0 = m0 And Not j0 = o0 And Not m0 = o0 _
                            And avrad(j0, m0) = 5 And avrad(m0, o0) = 5 And avrad(j0, o0) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(jk), 2)
                                figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                            End If
                        Next n3
                        ' With a list-5 record as the third: av(jk, l0) = 3 and av(l0, n0) = 5
                        ' around one shared second code. The inner n4 loop looks for the rectangle
                        ' jk–j0 (list 3), l0–j0 (list 7), jk–o0 and l0–o0 (both list 5), with
                        ' av(jk, l0) = 5 and avrad(j0, o0) = 3.
                        If trasp(5) <> "" Then
                            For n3 = 1 To Len(trasp(5)) / 4
                                n0 = Mid(trasp(5), 4 * n3 - 3, 2) : o0 = Mid(trasp(5), 4 * n3 - 1, 2)
                                If Not n1 = n3 And j0 = m0 And j0 = o0 And m0 = o0 And Not jk = l0 And Not jk = n0 And Not l0 = n0 _
                                And av(jk, l0) = 3 And av(l0, n0) = 5 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "latawiec"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                    figrad(lp) = Right(Str(j0), 2)
                                End If
                                For n4 = n3 + 1 To Len(trasp(5)) / 4
                                    p0 = Mid(trasp(5), 4 * n4 - 3, 2) : q0 = Mid(trasp(5), 4 * n4 - 1, 2)
                                    If j0 = m0 And o0 = q0 And jk = n0 And l0 = p0 And Not jk = l0 _
                                    And av(jk, l0) = 5 And avrad(j0, o0) = 3 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "latawiec"
                                        figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                        figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                    End If
                                Next n4
                            Next n3
                        End If
                    Next n2
                Next n1
            End If
            '
            If trasp(5) <> "" And trasp(7) <> "" Then
                ' The outer loops read list 3 and list 7 records. They accept three-record forms
                ' whose third record is from list 3, with two links of value 3 in av or, in the
                ' mirror case, avrad. They also accept a rectangle closed by a list-5 record
                ' l0–o0, with av(jk, l0) = 3 and avrad(j0, o0) = 5.
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        For n3 = n1 + 1 To Len(trasp(3)) / 4
                            n0 = Mid(trasp(3), 4 * n3 - 3, 2) : o0 = Mid(trasp(3), 4 * n3 - 1, 2)
                            If j0 = m0 And j0 = o0 And m0 = o0 And Not jk = l0 And Not jk = n0 And Not l0 = n0 _
                            And av(jk, l0) = 3 And av(l0, n0) = 3 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                figrad(lp) = Right(Str(j0), 2)
                            End If
                            If jk = l0 And jk = n0 And l0 = n0 And Not j0 = m0 And Not j0 = o0 And Not m0 = o0 _
                            And avrad(j0, m0) = 3 And avrad(m0, o0) = 3 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(jk), 2)
                                figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                            End If
                            If trasp(3) <> "" Then
                                For n4 = 1 To Len(trasp(5)) / 4
                                    p0 = Mid(trasp(5), 4 * n4 - 3, 2) : q0 = Mid(trasp(5), 4 * n4 - 1, 2)
                                    If j0 = m0 And o0 = q0 And Not jk = l0 And jk = n0 And l0 = p0 _
                                    And av(jk, l0) = 3 And avrad(j0, o0) = 5 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "latawiec"
                                        figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                        figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                    End If
                                Next n4
                            End If
                        Next n3
                    Next n2
                Next n1
            End If
            '
            If trasp(3) <> "" And trasp(5) <> "" Then
                ' One first code with three distinct second codes: a list-3 record and two list-5
                ' records (n3 > n2), with avrad(j0, m0) = 3 and avrad(m0, o0) = 5.
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        For n3 = n2 + 1 To Len(trasp(5)) / 4
                            n0 = Mid(trasp(5), 4 * n3 - 3, 2) : o0 = Mid(trasp(5), 4 * n3 - 1, 2)
                            If Not j0 = m0 And Not j0 = o0 And Not m0 = o0 And jk = l0 And jk = n0 And l0 = n0 _
                            And avrad(j0, m0) = 3 And avrad(m0, o0) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(jk), 2)
                                figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                            End If
                        Next n3
                    Next n2
                Next n1
            End If
        End If
        '
        wielki_sekstyl: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(10) Then
            If trasp(3) <> "" Then
                ' Wielki sekstyl builds a chain of points around the circle from each list-3
                ' record. ls remembers where this pass's entries begin, so the repeat check below
                ' compares only these entries.
                ls = lp
                For n1 = 1 To Len(trasp(3)) / 4
                    lp = lp + 1
                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    ' The candidate's strings start as the record's raw code characters, one code
                    ' per side.
                    figtra(lp) = Mid(trasp(3), 4 * n1 - 3, 2) : figrad(lp) = Mid(trasp(3), 4 * n1 - 1, 2)
                    ' Orders the seed pair. If jk's s value is below j0's sA value by less than
                    ' 180, the chain starts at jk (zet0, wyraz0 "tranzyt") and its current end is
                    ' j0 (zet, wyraz "radix", l = j0). Otherwise it starts at j0 and ends at jk.
                    ' Example: s(jk) = 10 and sA(j0) = 70 give start 10 and end 70.
                    If s(jk) < sA(j0) And Math.Abs(s(jk) - sA(j0)) < 180 Then
                        zet0 = s(jk) : zet = sA(j0) : wyraz0 = "tranzyt" : wyraz = "radix" : l = j0
                    Else
                        zet0 = sA(j0) : zet = s(jk) : wyraz0 = "radix" : wyraz = "tranzyt" : l = jk
                    End If
                    ' Three more points are sought, at krok 3, 4 and 5. State carried between
                    ' steps: wyraz names the side of the chain's last point, l is its index and
                    ' zet its s or sA value. wyraz is cleared before each candidate test and set
                    ' again only by a match. Once a test fails, wyraz stays "" and later p1 values
                    ' in that step are not tested.
                    For krok = 3 To 5
                        For p1 = 1 To 18
                            If wyraz = "tranzyt" Then
                                wyraz = ""
                                ' A candidate must lie ahead of zet: above it by less than 180, or
                                ' below it by more than 180, which wraps past the top. With zet =
                                ' 350, 20 passes (gap 330 > 180); with zet = 10, 200 fails (gap
                                ' 190).
                                If av(p1, l) = 3 And (s(p1) > zet And Math.Abs(zet - s(p1)) < 180 Or s(p1) < zet And Math.Abs(s(p1) - zet) > 180) Then
                                    ' The value needed against the seed's second code j0 depends
                                    ' on krok and on where the chain began. At krok 3 it is 5
                                    ' after a start at j0 and 3 after a start at jk; at krok 4 it
                                    ' is 7 or 5; at krok 5 it is 5 or 7.
                                    If krok = 3 Then
                                        If wyraz0 = "radix" And avtra(p1, j0) = 5 Or wyraz0 = "tranzyt" And avtra(p1, j0) = 3 Then
                                            wyraz = "tranzyt" : figtra(lp) = figtra(lp) & Right(Str(p1), 2) : zet = s(p1) : l = p1
                                        End If
                                    ElseIf krok = 4 Then
                                        If wyraz0 = "radix" And avtra(p1, j0) = 7 Or wyraz0 = "tranzyt" And avtra(p1, j0) = 5 Then
                                            wyraz = "tranzyt" : figtra(lp) = figtra(lp) & Right(Str(p1), 2) : zet = s(p1) : l = p1
                                        End If
                                    ElseIf krok = 5 Then
                                        If wyraz0 = "radix" And avtra(p1, j0) = 5 Or wyraz0 = "tranzyt" And avtra(p1, j0) = 7 Then
                                            wyraz = "tranzyt" : figtra(lp) = figtra(lp) & Right(Str(p1), 2) : zet = s(p1) : l = p1
                                        End If
                                    End If
                                End If
                                ' Both tests run for the same p1. A second-code candidate is
                                ' checked second and sees l and zet already moved if the
                                ' first-code test just matched.
                                If avtra(l, p1) = 3 And (sA(p1) > zet And Math.Abs(zet - sA(p1)) < 180 Or sA(p1) < zet And Math.Abs(sA(p1) - zet) > 180) Then
                                    If krok = 3 Then
                                        If wyraz0 = "radix" And avrad(p1, j0) = 5 Or wyraz0 = "tranzyt" And avrad(p1, j0) = 3 Then
                                            wyraz = "radix" : figrad(lp) = figrad(lp) & Right(Str(p1), 2) : zet = sA(p1) : l = p1
                                        End If
                                    ElseIf krok = 4 Then
                                        If wyraz0 = "radix" And avrad(p1, j0) = 7 Or wyraz0 = "tranzyt" And avrad(p1, j0) = 5 Then
                                            wyraz = "radix" : figrad(lp) = figrad(lp) & Right(Str(p1), 2) : zet = sA(p1) : l = p1
                                        End If
                                    ElseIf krok = 5 Then
                                        If wyraz0 = "radix" And avrad(p1, j0) = 5 Or wyraz0 = "tranzyt" And avrad(p1, j0) = 7 Then
                                            wyraz = "radix" : figrad(lp) = figrad(lp) & Right(Str(p1), 2) : zet = sA(p1) : l = p1
                                        End If
                                    End If
                                End If
                            ElseIf wyraz = "radix" Then
                                wyraz = ""
                                ' From a "radix" end, the next first-code point is linked through
                                ' avtra(p1, l), and the next second-code point through avrad(l,
                                ' p1).
                                If avtra(p1, l) = 3 And (s(p1) > zet And Math.Abs(zet - s(p1)) < 180 Or s(p1) < zet And Math.Abs(s(p1) - zet) > 180) Then
                                    If krok = 3 Then
                                        If wyraz0 = "radix" And avtra(p1, j0) = 5 Or wyraz0 = "tranzyt" And avtra(p1, j0) = 3 Then
                                            wyraz = "tranzyt" : figtra(lp) = figtra(lp) & Right(Str(p1), 2) : zet = s(p1) : l = p1
                                        End If
                                    ElseIf krok = 4 Then
                                        If wyraz0 = "radix" And avtra(p1, j0) = 7 Or wyraz0 = "tranzyt" And avtra(p1, j0) = 5 Then
                                            wyraz = "tranzyt" : figtra(lp) = figtra(lp) & Right(Str(p1), 2) : zet = s(p1) : l = p1
                                        End If
                                    ElseIf krok = 5 Then
                                        If wyraz0 = "radix" And avtra(p1, j0) = 5 Or wyraz0 = "tranzyt" And avtra(p1, j0) = 7 Then
                                            wyraz = "tranzyt" : figtra(lp) = figtra(lp) & Right(Str(p1), 2) : zet = s(p1) : l = p1
                                        End If
                                    End If
                                End If
                                If avrad(l, p1) = 3 And (sA(p1) > zet And Math.Abs(zet - sA(p1)) < 180 Or sA(p1) < zet And Math.Abs(sA(p1) - zet) > 180) Then
                                    If krok = 3 Then
                                        If wyraz0 = "radix" And avrad(p1, j0) = 5 Or wyraz0 = "tranzyt" And avrad(p1, j0) = 3 Then
                                            wyraz = "radix" : figrad(lp) = figrad(lp) & Right(Str(p1), 2) : zet = sA(p1) : l = p1
                                        End If
                                    ElseIf krok = 4 Then
                                        If wyraz0 = "radix" And avrad(p1, j0) = 7 Or wyraz0 = "tranzyt" And avrad(p1, j0) = 5 Then
                                            wyraz = "radix" : figrad(lp) = figrad(lp) & Right(Str(p1), 2) : zet = sA(p1) : l = p1
                                        End If
                                    ElseIf krok = 5 Then
                                        If wyraz0 = "radix" And avrad(p1, j0) = 5 Or wyraz0 = "tranzyt" And avrad(p1, j0) = 7 Then
                                            wyraz = "radix" : figrad(lp) = figrad(lp) & Right(Str(p1), 2) : zet = sA(p1) : l = p1
                                        End If
                                    End If
                                End If
                            End If
                        Next p1
                        ' A step with no match ends the candidate. lp is taken back, and Exit For
                        ' leaves krok below 6, which the closing test uses to tell a finished
                        ' chain.
                        If wyraz = "" Then
                            lp = lp - 1
                            Exit For
                        End If
                    Next krok
                    ' After all three steps krok is 6. The chain closes only when zet0 lies ahead
                    ' of the last point under the same forward rule, and the last point l links
                    ' back to the seed with the value pair its side requires. Example: a "tranzyt"
                    ' end after a "tranzyt" start needs av(l, jk) = 3 and avtra(l, j0) = 5.
                    If krok = 6 And wyraz <> "" And (zet0 > zet And Math.Abs(zet - zet0) < 180 Or zet0 < zet And Math.Abs(zet0 - zet) > 180) Then
                        If wyraz = "tranzyt" And wyraz0 = "tranzyt" And av(l, jk) = 3 And avtra(l, j0) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        ElseIf wyraz = "tranzyt" And wyraz0 = "radix" And avtra(l, j0) = 3 And av(l, jk) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        ElseIf wyraz = "radix" And wyraz0 = "tranzyt" And avtra(jk, l) = 3 And avrad(j0, l) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        ElseIf wyraz = "radix" And wyraz0 = "radix" And avrad(j0, l) = 3 And avtra(jk, l) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        Else
                            figpla(lp) = ""
                        End If
                        ' Accepted chains get both code strings sorted with the stellium pass's
                        ' selection sort, so the repeat check can compare them as plain strings.
                        If figpla(lp) = "wielki sekstyl" Then
                            x3(lp) = ""
                            k1 = 0
                            For p2 = 1 To Len(figrad(lp)) / 2
                                k2 = 18
                                For n2 = 1 To Len(figrad(lp)) / 2
                                    i = Mid(figrad(lp), 2 * n2 - 1, 2) : If i < k2 And i > k1 Then k2 = i
                                Next n2
                                x3(lp) = x3(lp) & Right(Str(k2), 2) : k1 = k2
                            Next p2
                            figrad(lp) = x3(lp) : x3(lp) = ""
                            k1 = 0
                            For p2 = 1 To Len(figtra(lp)) / 2
                                k2 = 18
                                For n2 = 1 To Len(figtra(lp)) / 2
                                    i = Mid(figtra(lp), 2 * n2 - 1, 2) : If i < k2 And i > k1 Then k2 = i
                                Next n2
                                x3(lp) = x3(lp) & Right(Str(k2), 2) : k1 = k2
                            Next p2
                            figtra(lp) = x3(lp)
                        Else
                            ' A chain that reaches krok 6 but fails the back links is dropped by
                            ' taking lp back.
                            lp = lp - 1
                        End If
                    End If
                Next n1
                ' The same ring can be reached from several list-3 records. Later copies among
                ' this pass's entries (from ls + 1) are blanked, and then the whole list is
                ' compacted.
                For n1 = ls + 1 To lp
                    For n2 = n1 + 1 To lp
                        If figpla(n2) <> "" Then
                            If figrad(n1) = figrad(n2) And figtra(n1) = figtra(n2) Then figpla(n2) = ""
                        End If
                    Next n2
                Next n1
                '
                n2 = 0 : For n1 = 1 To lp
                    If figpla(n1) <> "" Then n2 = n2 + 1 : figpla(n2) = figpla(n1) : figrad(n2) = figrad(n1) : figtra(n2) = figtra(n1)
                Next n1 : lp = n2
            End If
        End If
        '
        mistyczny_prostokąt: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(11) Then
            ' Three-record mistyczny prostokąt: one list-5, one list-3 and one list-7 record
            ' sharing a second code. The distinct first codes must be linked av(jk, n0) = 3,
            ' av(l0, n0) = 5 and av(jk, l0) = 7; the mirror case tests the same values in avrad.
            If trasp(3) <> "" And trasp(5) <> "" Then
                For n1 = 1 To Len(trasp(5)) / 4
                    jk = Mid(trasp(5), 4 * n1 - 3, 2) : j0 = Mid(trasp(5), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(3)) / 4
                        l0 = Mid(trasp(3), 4 * n2 - 3, 2) : m0 = Mid(trasp(3), 4 * n2 - 1, 2)
                        If trasp(7) <> "" Then
                            For n3 = 1 To Len(trasp(7)) / 4
                                n0 = Mid(trasp(7), 4 * n3 - 3, 2) : o0 = Mid(trasp(7), 4 * n3 - 1, 2)
                                If Not jk = l0 And Not l0 = n0 And Not jk = n0 And j0 = m0 And m0 = o0 And j0 = o0 _
                                And av(jk, n0) = 3 And av(l0, n0) = 5 And av(jk, l0) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2) & Right(Str(n0), 2)
                                    figrad(lp) = Right(Str(j0), 2)
                                End If
                                If Not j0 = m0 And Not m0 = o0 And Not j0 = o0 And jk = l0 And l0 = n0 And jk = n0 _
                                And avrad(j0, o0) = 3 And avrad(m0, o0) = 5 And avrad(j0, m0) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(jk), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2) & Right(Str(o0), 2)
                                End If
                            Next n3
                        End If
                        ' Rectangle jk–j0 and l0–o0 from list 5 with l0–j0 and jk–o0 from list 3
                        ' (n3 > n2, n4 > n1), with av(jk, l0) = 7 and avrad(j0, o0) = 7.
                        For n3 = n2 + 1 To Len(trasp(3)) / 4
                            n0 = Mid(trasp(3), 4 * n3 - 3, 2) : o0 = Mid(trasp(3), 4 * n3 - 1, 2)
                            For n4 = n1 + 1 To Len(trasp(5)) / 4
                                p0 = Mid(trasp(5), 4 * n4 - 3, 2) : q0 = Mid(trasp(5), 4 * n4 - 1, 2)
                                If j0 = m0 And o0 = q0 And jk = n0 And l0 = p0 And Not j0 = o0 And Not jk = l0 _
                                And av(jk, l0) = 7 And avrad(j0, o0) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                End If
                            Next n4
                        Next n3
                    Next n2
                Next n1
            End If
            '
            If trasp(5) <> "" And trasp(7) <> "" Then
                ' The same rectangle with list-7 records in place of the list-3 ones, both cross
                ' links needing 3.
                For n1 = 1 To Len(trasp(5)) / 4
                    jk = Mid(trasp(5), 4 * n1 - 3, 2) : j0 = Mid(trasp(5), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        For n3 = n2 + 1 To Len(trasp(7)) / 4
                            n0 = Mid(trasp(7), 4 * n3 - 3, 2) : o0 = Mid(trasp(7), 4 * n3 - 1, 2)
                            For n4 = n1 + 1 To Len(trasp(5)) / 4
                                p0 = Mid(trasp(5), 4 * n4 - 3, 2) : q0 = Mid(trasp(5), 4 * n4 - 1, 2)
                                If jk = n0 And l0 = p0 And Not jk = l0 And j0 = m0 And o0 = q0 _
                                And av(jk, l0) = 3 And avrad(j0, o0) = 3 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                End If
                            Next n4
                        Next n3
                    Next n2
                Next n1
            End If
            '
            If trasp(3) <> "" And trasp(7) <> "" Then
                ' Rectangle with list 3 on jk–j0 and l0–o0 and list 7 on l0–j0 and jk–o0, both
                ' cross links needing 5.
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        For n3 = n2 + 1 To Len(trasp(7)) / 4
                            n0 = Mid(trasp(7), 4 * n3 - 3, 2) : o0 = Mid(trasp(7), 4 * n3 - 1, 2)
                            For n4 = n1 + 1 To Len(trasp(3)) / 4
                                p0 = Mid(trasp(3), 4 * n4 - 3, 2) : q0 = Mid(trasp(3), 4 * n4 - 1, 2)
                                If jk = n0 And l0 = p0 And Not jk = l0 And j0 = m0 And o0 = q0 _
                                And av(jk, l0) = 5 And avrad(j0, o0) = 5 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                                    figrad(lp) = Right(Str(j0), 2) & Right(Str(o0), 2)
                                End If
                            Next n4
                        Next n3
                    Next n2
                Next n1
            End If
        End If
        '
        trójkąt_syntetyczny: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(12) Then
            ' Two-record trójkąt syntetyczny, paired like the trójkąt dynamiczny passes: lists 3
            ' and 5 linked by 7, lists 5 and 7 by 3, and lists 3 and 7 by 5.
            If trasp(3) <> "" And trasp(5) <> "" Then
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
            '
            If trasp(5) <> "" And trasp(7) <> "" Then
                For n1 = 1 To Len(trasp(5)) / 4
                    jk = Mid(trasp(5), 4 * n1 - 3, 2) : j0 = Mid(trasp(5), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
            '
            If trasp(3) <> "" And trasp(7) <> "" Then
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(7)) / 4
                        l0 = Mid(trasp(7), 4 * n2 - 3, 2) : m0 = Mid(trasp(7), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
        End If
        '
        bisekstyl: If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" _
        Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" And chkFigura_fig(13) Then
            ' Bisekstyl: lists 3 and 5 linked by 3, then pairs within list 3 (n2 > n1) linked by
            ' 5. These entries are not checked for repeats. The routine ends with lp and the three
            ' figure arrays holding everything found.
            If trasp(3) <> "" And trasp(5) <> "" Then
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = 1 To Len(trasp(5)) / 4
                        l0 = Mid(trasp(5), 4 * n2 - 3, 2) : m0 = Mid(trasp(5), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
                For n1 = 1 To Len(trasp(3)) / 4
                    jk = Mid(trasp(3), 4 * n1 - 3, 2) : j0 = Mid(trasp(3), 4 * n1 - 1, 2)
                    For n2 = n1 + 1 To Len(trasp(3)) / 4
                        l0 = Mid(trasp(3), 4 * n2 - 3, 2) : m0 = Mid(trasp(3), 4 * n2 - 1, 2)
                        If jk = l0 And avrad(j0, m0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl" : figtra(lp) = Right(Str(jk), 2)
                            figrad(lp) = Right(Str(j0), 2) & Right(Str(m0), 2)
                        End If
                        If j0 = m0 And av(jk, l0) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl" : figtra(lp) = Right(Str(jk), 2) & Right(Str(l0), 2)
                            figrad(lp) = Right(Str(j0), 2)
                        End If
                    Next n2
                Next n1
            End If
        End If
        '
    End Sub


End Module
