' Searches up to 18 chart points for multi-point aspect figures, then draws each figure found or,
' when horoskop is "figuryEfem", records it by name for an ephemeris search. The enablement flags
' worked out at the start decide which points take part. Each figure kind then gets its own pass,
' and every pass follows the same chain: collect qualifying point pairs from av into a/b, group
' them with GrupowaniePlanet, prune the group, enumerate member sets into pl, and report each set
' by setting l0/lf/ls, calling IleFigur, then figkolko or figpla plus zbierzPlanety. All of this
' runs through shared module state (k, a, b, l, fig, l0, l1, l2, lf, ls, pl), so that order of
' steps must be kept.
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Math
Imports Microsoft.Win32

Partial Module Proced

    ''' <summary>
    ''' graph is only handed to the header, logo and figkolko calls; in ephemeris mode nothing in
    ''' this routine draws on it.
    ''' </summary>
    Public Sub figuryPlanetarneDuze(ByVal graph As Graphics)

        ' flagi(n) is 1 while the n-th kite or mystic-rectangle candidate survives member pruning
        ' and 0 once one of its members has been dropped.
        Dim flagi(0 To 36) As Integer
        ' grupa(b, n) holds the n-th point found in angular bucket b around the current anchor in
        ' the hexagon and trapez searches, and lista(b) counts that bucket; elsewhere lista holds
        ' the extra points added to a fan or boomerang.
        Dim grupa(0 To 8, 0 To 18) As Integer
        Dim i1 As Integer, i2 As Integer, i3 As Integer, i4 As Integer, i5 As Integer
        ' ile4 counts four-point figures stored in pl(2, ...) (crosses or kites), ileProst counts
        ' rectangles in pl(3, ...), and zapL saves the pruned group size so it can be restored.
        Dim ile4 As Integer, ileProst As Integer, zapL As Integer
        Dim lista(0 To 18) As Integer
        ' tab is reused by each section: weighted counts per 1..12 bucket, the members of a
        ' growing clique, or 0/1 keep-flags per group member.
        Dim tab(0 To 36) As Double
        Dim maks As Double
        ' tab2 tallies the same weighted members by fi bucket, while tab tallies them by da
        ' bucket.
        Dim tab2(0 To 12) As Double
        Dim maks2 As Double
        ' ile8 counts kites appended to pl(8, ...). It is zeroed once before the kite pass and
        ' never inside its loop, so it covers kites from every group and is read later by the
        ' wielki trygon and bisekstyl passes.
        Dim ile8 As Integer, lLat As Integer, lProst As Integer
        Dim pla As Byte, planet As Short, w As Byte
        Dim w1 As Short, w2 As Short

        ' Each flag enables one optional point in every filter below: figCer1 point 6, figsek 9,
        ' figkwa 10, figtry 11, figkwi 12, figAscc 13, figMCc 14, figwez1 both 15 and 18, figokt
        ' 16, figdec 17.
        Dim figCer1 As Boolean, figsek As Boolean, figkwa As Boolean, figtry As Boolean, figkwi As Boolean
        Dim figAscc As Boolean, figMCc As Boolean, figwez1 As Boolean, figokt As Boolean, figdec As Boolean
        Dim fp As String = Nothing   'nazwy planet w figurach
        ' In ephemeris mode the flags come straight from the point selections in pewu. The test
        ' also accepts odkryj = "figuryEfem", although every later branch checks horoskop alone.
        If horoskop = "figuryEfem" Or odkryj = "figuryEfem" Then

            ' Point 6 also needs the global figCer switch on top of its own selection.
            figCer1 = figCer And pewu(6)
            figsek = pewu(9)
            figkwa = pewu(10)
            figtry = pewu(11)
            figkwi = pewu(12)
            figAscc = pewu(13)
            figMCc = pewu(14)
            figwez1 = pewu(15)
            figokt = pewu(16)
            figdec = pewu(17)
            ' Point 18 always follows the selection of point 15, so the per-point pewu checks
            ' below treat the two alike.
            pewu(18) = pewu(15)
        Else

            ' Outside ephemeris mode the flags are derived from the chart settings, and point 6
            ' also needs figCer and wysCer. Because And binds tighter than Or, point 6 is dropped
            ' when lw is neither "k" nor "%" with yy1 < -1, whenever yy1 >= 2500 whatever lw is,
            ' or for lw = "%" with ir1 = 1 and ip1 = 11.
            figCer1 = figCer And wysCer And Not (lw <> "k" And lw <> "%" And yy1 < -1 Or yy1 >= 2500 Or lw = "%" And ir1 = 1 And ip1 = 11)
            ' Point 9 is left out only for the single case lw = "%", ir1 = 1, ip1 = 8, and point
            ' 10 for lw = "%", ir1 = 1 and ip1 below 10.
            figsek = Not (lw = "%" And ir1 = 1 And ip1 = 8)
            figkwa = Not (lw = "%" And ir1 = 1 And ip1 < 10)
            ' Here the parentheses tie both year limits to lw being neither "k" nor "%". For
            ' example, lw = "k" with yy1 = 3000 keeps point 11 but drops point 6.
            figtry = Not (lw <> "k" And lw <> "%" And (yy1 < -1 Or yy1 >= 2500) Or lw = "%" And ir1 = 1 And ip1 < 11)
            ' Point 12 also needs figEri and wysEri, and any lw = "%" chart with ir1 = 1 removes
            ' it whatever ip1 is.
            figkwi = figEri And wysEri And Not (lw <> "k" And lw <> "%" And yy1 < -1 Or yy1 >= 2500 Or lw = "%" And ir1 = 1)
            ' Points 17 and 16 each need their own two switches and are never used with lw = "%".
            ' With lw other than "k" they also need yy1 between -1 and 2499.
            figdec = figChi And wysChi And lw <> "%" And Not (lw <> "k" And (yy1 < -1 Or yy1 >= 2500))
            figokt = figCzK And wysCzK And lw <> "%" And Not (lw <> "k" And (yy1 < -1 Or yy1 >= 2500))

            ' Points 15 and 18 depend on figWez and are excluded for lw = "%".
            figwez1 = figWez And figWez And lw <> "%"
            ' Points 13 and 14 share the single switch figAscMC and are dropped when bezdom1 is
            ' "t". That same setting removes point 2 in every filter below.
            figAscc = figAscMC And bezdom1 <> "t"
            figMCc = figAscMC And bezdom1 <> "t"
        End If

        ' l1 numbers the figures reported in this call (figpla(l1) in ephemeris mode), so it must
        ' start from 0 here together with the other shared counters.
        li = 0
        l0 = 0
        l1 = 0
        ' Drawing mode prints a page header. Ephemeris mode instead refreshes the menu captions
        ' with the current date info and the found count lp.
        If horoskop <> "figuryEfem" Then
            AktForm = 1
            hName("Arial")
            hSize(9)
            ' When (orient And Not drukuj) yields True (-1), the column becomes 34 + 43 = 77; when
            ' it yields False it stays 34. The same expression places the person line below.
            hlocate(1, 34 - 43 * ((orient And Not drukuj)))
            wstawLogo(graph)
            hprint("F I G U R Y   P L A N E T A R N E", graph)
            ' The second header line with osobaA1 is printed at row 4 only for lw = "o".
            If lw = "o" Then
                hlocate(4, 34 - 43 * ((orient And Not drukuj)))
                hprint(osobaA1, graph)
            End If

            ' The cursor goes back to (1, 1) before podglowka prints the rest of the heading.
            hlocate(1, 1)
            podglowka(graph)
        Else

            datybiezInfo()
            frmAstrolog.mnuInfo.Text = databiez
            ' Str puts a leading space before a non-negative number, so lp = 5 yields "znalezione
            ' figury :  5" with two spaces.
            frmAstrolog.mnuCzas.Text = "znalezione figury : " + Str(lp)
            frmAstrolog.menuForm.Refresh()
        End If
        ' First section, for stella (kind 1) and wachlarz (kind 2). In ephemeris mode it is
        ' skipped when neither checkbox 0 nor checkbox 1 is set.
        If horoskop = "figuryEfem" And Not chkFigura_fig(0) And Not chkFigura_fig(1) Then GoTo cont200
        ' k is set to 153 before ZerowaniePlanet. Pairs found below are appended from whatever k
        ' holds after that call, and every later section relies on the same call without assigning
        ' k itself.
        k = 153
        ZerowaniePlanet()
        ' Collects candidate pairs: each enabled point pla and enabled partner planet whose av
        ' code is 1 is stored as a(k) = pla, b(k) = planet. A point is skipped when it is
        ' unselected in ephemeris mode, disabled by a flag, or has s1 = 1000.
        For pla = 1 To 18
            ' The first filter applies the ephemeris selection and the point 2/13/14 rules; the
            ' second applies the per-point flags, with 15 and 18 both following figwez1.
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l20
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
             pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
             pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
             pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
             pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l20
            ' s1 = 1000 marks a point that takes no part in any figure.
            If s1(pla) = 1000 Then GoTo l20
            ' In VB True is -1, so the start is 1 + pla when typ = 1 and 1 otherwise. With pla =
            ' 4, typ = 1 starts at 5 (each unordered pair once); any other typ starts at 1 (both
            ' orders, and pla paired with itself). Every later section always starts at pla + 1.
            For planet = 1 - pla * (typ = 1) To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l30
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
              planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
              planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
              planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
              planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l30
                If s1(planet) = 1000 Then GoTo l30
                ' av is read here as (planet, pla); the figure tests later read it in either
                ' order.
                If av(planet, pla) = 1 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l30:
            Next planet
l20:
        Next pla
        ' Each pass takes one group of connected points from the remaining pairs, tests it and
        ' removes the pairs it used. The loop ends once at most one pair is left.
        Do '''dopóki
            ' In drawing mode with odkryj empty, the search is abandoned here and control jumps to
            ' the end of the routine. Every section's loop starts with this guard.
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 1 Then Exit Do
            ' fi(18) is set six steps away from fi(15) on a 1..12 cycle. Since True is -1, fi(15)
            ' = 9 gives 9 + 6 - 12 = 3, and fi(15) = 4 gives 10.
            fi(18) = fi(15) + 6 + 12 * (fi(15) > 6)
            ' From here on, fig(1..l) is read as the current group of l points.
            GrupowaniePlanet()
            ' Any pair touching a group member is blanked (a = b = 0) so the next pass starts from
            ' untouched pairs. Later sections blank only pairs with both ends inside the group.
            For w1 = 1 To l
                For w2 = 1 To k
                    If fig(w1) = a(w2) Or fig(w1) = b(w2) Then
                        a(w2) = 0
                        b(w2) = 0
                    End If
                Next w2
            Next w1
            ' Surviving pairs are compacted to the front and k becomes their count. a(w1) is
            ' nonzero for every live pair because point numbers start at 1.
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j
            ' Buckets 1..12 of both tallies are cleared before counting.
            For pla = 1 To 12
                tab(pla) = 0
                tab2(pla) = 0
            Next pla
            ' First stella test, for groups of more than two members: members are tallied per da
            ' bucket and per fi bucket. Points 1, 3 and 4 weigh 0.5 (1 + 0.5 * True) and every
            ' other point weighs 1, so points 1, 5 and 7 in one bucket give 0.5 + 1 + 1 = 2.5.
            If l > 2 Then
                For w1 = 1 To l
                    For w2 = 1 To 12
                        If da(fig(w1)) = w2 Then
                            tab(w2) = tab(w2) + 1 + 0.5 * (fig(w1) = 1 Or fig(w1) = 3 Or fig(w1) = 4)
                            Exit For
                        End If
                    Next w2
                Next w1
                ' maks ends as the heaviest da bucket.
                maks = 0
                For pla = 1 To 12
                    If tab(pla) > maks Then
                        maks = tab(pla)

                    End If
                Next pla

                ' Same weighted tally, keyed by fi instead of da.
                For w1 = 1 To l
                    For w2 = 1 To 12
                        If fi(fig(w1)) = w2 Then
                            tab2(w2) = tab2(w2) + 1 + 0.5 * (fig(w1) = 1 Or fig(w1) = 3 Or fig(w1) = 4)
                            Exit For
                        End If
                    Next w2
                Next w1
                ' maks2 ends as the heaviest fi bucket.
                maks2 = 0
                For pla = 1 To 12
                    If tab2(pla) > maks2 Then
                        maks2 = tab2(pla)
                    End If
                Next pla
                l0 = 0
                ' A weight above 2 in either tally is enough: the group counts as kind 1 and the
                ' clique search is skipped. The 2.5 example above qualifies; two full-weight
                ' points (2.0) do not.
                If maks > 2 Or maks2 > 2 Then
                    l0 = 1
                    GoTo l55
                End If
                ' Second stella test: for each pair of members with code 1, a set grows from those
                ' two by adding each further member whose code to every current set member is 1.
                ' The set lives in tab(1..maks).
                For i1 = 1 To l
                    For i2 = i1 + 1 To l
                        maks2 = 0
                        If av(fig(i1), fig(i2)) = 1 Then
                            tab(1) = fig(i1)
                            tab(2) = fig(i2)
                            maks = 2
                            For i3 = 1 To l
                                If i3 <> i1 And i3 <> i2 Then
                                    ' The loop counter reaches maks + 1 only when no current
                                    ' member failed, which is what the next test checks.
                                    For i4 = 1 To maks
                                        If av(tab(i4), fig(i3)) <> 1 Then Exit For
                                    Next i4
                                    If i4 = maks + 1 Then
                                        tab(i4) = fig(i3)
                                        maks = maks + 1
                                    End If
                                End If
                            Next i3
                            ' Here only points 3 and 4 weigh 0.5. Three ordinary points score 3
                            ' and qualify, while points 3, 4 and one other score 2 and do not.
                            For i4 = 1 To maks
                                maks2 = maks2 + 1 + 0.5 * (tab(i4) = 3 Or tab(i4) = 4)
                            Next i4
                            If maks2 >= 3 Then
                                l0 = 1
                                GoTo l55
                            End If
                        End If
                    Next i2
                Next i1
l55:
                ' For a stella group, lista gathers every enabled point (s1 is not checked here)
                ' that has code 7 to at least one group member. These become the fan's extra
                ' points.
                If l0 = 1 Then
                    j = 0
                    For pla = 1 To 18
                        If horoskop = "figuryEfem" And Not pewu(pla) Then GoTo l57
                        If (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l57
                        If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
            pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
            pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
            pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
            pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l57
                        For i1 = 1 To l
                            If av(pla, fig(i1)) = 7 Then
                                j = j + 1
                                lista(j) = pla
                                Exit For
                            End If
                        Next i1
l57:
                    Next pla
                    ' Wachlarz (kind 2) is reported only when such points exist and the fan was
                    ' chosen: wyrazOpt = "wachlarz" in drawing mode, or checkbox 1 in ephemeris
                    ' mode.
                    If j > 0 And (horoskop <> "figuryEfem" And wyrazOpt = "wachlarz" Or horoskop = "figuryEfem" And chkFigura_fig(1)) Then
                        l0 = 2
                        l1 = l1 + 1
                        ' Extra points are placed after the group in fig and lista is cleared for
                        ' reuse. For each extra point, the two characters of ng at position 2 *
                        ' point + 1 are appended to fp, so the stella branch can take the point
                        ' out again.
                        For i1 = l + 1 To l + j
                            fig(i1) = lista(i1 - l)
                            lista(i1 - l) = 0
                            fp = fp + Mid(ng, 2 * fig(i1) + 1, 2)

                        Next i1
                        l = l + j
                        If horoskop <> "figuryEfem" Then
                            figkolko(graph)
                            ' A drawn figure ends the routine unless odkryj is set.
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" Then
                            figpla(l1) = "wachlarz"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                    End If
                    ' Stella (kind 1) is reported in drawing mode unless only the fan was asked
                    ' for without ufp. In ephemeris mode it is reported when checkbox 0 is set.
                    If horoskop <> "figuryEfem" And (wyrazOpt <> "wachlarz" Or ufp) Or horoskop = "figuryEfem" And chkFigura_fig(0) Then
                        l0 = 1
                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" Then
                            ' Each two-character piece of fp is turned into a number with Val, and
                            ' any fig slot 1..18 equal to it is set to 0. When fp is still
                            ' Nothing, Len gives 0 and nothing is cleared. fp is never reset in
                            ' this routine, so pieces from earlier fans are applied too.
                            For w = 1 To Len(fp) / 2
                                i1 = Val(Mid(fp, 2 * w - 1, 2))
                                For pla = 1 To 18
                                    If fig(pla) = i1 Then fig(pla) = 0
                                Next pla
                            Next w
                            figkolko(graph)
                            ' With odkryj set, control returns to the loop top for the next group
                            ' instead of leaving.
                            If odkryj <> "" Then Continue Do

                            Exit Sub
                        ElseIf horoskop = "figuryEfem" Then
                            figpla(l1) = "stella"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                    End If
                End If
            End If
        Loop
' Section for wielki sekstyl (kind 4, checkbox 10), built from code-3 pairs, each unordered pair
' once.
cont200:
        If horoskop = "figuryEfem" And Not chkFigura_fig(10) Then GoTo cont300
        ZerowaniePlanet()

        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l10
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
               pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
               pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
               pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
               pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l10
            If s1(pla) = 1000 Then GoTo l10

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l11
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                   planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                   planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                   planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                   planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l11
                If s1(planet) = 1000 Then GoTo l11
                If av(planet, pla) = 3 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l11:
            Next planet
l10:
        Next pla
        Do '''dopóki
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            ' Six members are needed, so the loop stops once five or fewer pairs remain.
            If k <= 5 Then Exit Do
            GrupowaniePlanet()
            ' l2 counts the hexagons stored in pl(4, 1..6, n).
            l2 = 0
            ' Every member serves once as anchor, and only members later in fig are bucketed. A
            ' ring is therefore found from whichever of its members comes first in fig.
            For w1 = 1 To l
                For i1 = 1 To 5
                    lista(i1) = 0
                    ' Only columns 1..9 of grupa are cleared here; the trapez pass clears 1..18.
                    For pla = 1 To 9
                        grupa(i1, pla) = 0
                    Next pla
                Next i1
                For w2 = w1 + 1 To l
                    ' The distance is normalised into [0, 360) with x - 360 * Int(x / 360), where
                    ' Int rounds down. For s values 25 and 330 this gives -305 + 360 = 55, which
                    ' lands in the first bucket.
                    maks = s(fig(w2)) - s(fig(w1))
                    maks = maks - 360 * Int(maks / 360)
                    ' The buckets are open intervals 20 wide around 60, 120, 180, 240 and 300, so
                    ' a distance of exactly 70 lands in none of them.
                    If maks > 50 And maks < 70 Then
                        lista(1) = lista(1) + 1
                        grupa(1, lista(1)) = fig(w2)
                    ElseIf maks > 110 And maks < 130 Then
                        lista(2) = lista(2) + 1
                        grupa(2, lista(2)) = fig(w2)
                    ElseIf maks > 170 And maks < 190 Then
                        lista(3) = lista(3) + 1
                        grupa(3, lista(3)) = fig(w2)
                    ElseIf maks > 230 And maks < 250 Then
                        lista(4) = lista(4) + 1
                        grupa(4, lista(4)) = fig(w2)
                    ElseIf maks > 290 And maks < 310 Then
                        lista(5) = lista(5) + 1
                        grupa(5, lista(5)) = fig(w2)
                    End If
                Next w2
                ' i1 reaches 6 only when no bucket is empty.
                For i1 = 1 To 5
                    If lista(i1) = 0 Then Exit For
                Next i1
                If i1 = 6 Then
                    ' Every choice of one candidate per bucket is tried. A ring is accepted when
                    ' the anchor and the five choices are chained by code 3 in bucket order and
                    ' the last links back to the anchor.
                    For i1 = 1 To lista(1)
                        For i2 = 1 To lista(2)
                            For i3 = 1 To lista(3)
                                For i4 = 1 To lista(4)
                                    For i5 = 1 To lista(5)
                                        If av(fig(w1), grupa(1, i1)) = 3 And av(grupa(1, i1), grupa(2, i2)) = 3 And av(grupa(2, i2), grupa(3, i3)) = 3 And
                                      av(grupa(3, i3), grupa(4, i4)) = 3 And av(grupa(4, i4), grupa(5, i5)) = 3 And av(grupa(5, i5), fig(w1)) = 3 Then
                                            l2 = l2 + 1
                                            pl(4, 1, l2) = fig(w1)
                                            pl(4, 2, l2) = grupa(1, i1)
                                            pl(4, 3, l2) = grupa(2, i2)
                                            pl(4, 4, l2) = grupa(3, i3)
                                            pl(4, 5, l2) = grupa(4, i4)
                                            pl(4, 6, l2) = grupa(5, i5)
                                        End If
                                    Next i5
                                Next i4
                            Next i3
                        Next i2
                    Next i1
                End If
            Next w1

            ' Pairs with both ends in the group are dropped after the hexagon search and the rest
            ' compacted, so k falls with each pass.
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then
                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j

            ' For kind 4, lf starts at the number of hexagons and ls is 6 members. lf is not
            ' changed in this routine inside the loop, so the loop's end rests on the routines
            ' called within it.
            If l > 5 And l2 > 0 Then
                l0 = 4
                lf = l2
                ls = 6
                Do
                    IleFigur()
                    l1 = l1 + 1
                    If horoskop <> "figuryEfem" Then
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Else
                        ' In ephemeris mode each reported figure is named in figpla(l1) before
                        ' zbierzPlanety is called.
                        figpla(l1) = "wielki sekstyl"
                        zbierzPlanety()
                    End If
                Loop Until lf = 0
            End If

        Loop

' Section for trapez (kind 5, checkbox 3), again from code-3 pairs; the loop needs more than two
' pairs to continue.
cont300:
        If horoskop = "figuryEfem" And Not chkFigura_fig(3) Then GoTo cont301
        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                   (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l18
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l18
            If s1(pla) = 1000 Then GoTo l18

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l19
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l19
                If s1(planet) = 1000 Then GoTo l19
                If av(planet, pla) = 3 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l19:
            Next planet
l18:
        Next pla
        Do '''dopóki
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 2 Then Exit Do
            GrupowaniePlanet()
            l2 = 0
            For w1 = 1 To l
                For i1 = 1 To 3
                    lista(i1) = 0
                    For pla = 1 To 18
                        grupa(i1, pla) = 0
                    Next pla
                Next i1
                ' Only the first three buckets are used, around 60, 120 and 180.
                For w2 = w1 + 1 To l
                    maks = s(fig(w2)) - s(fig(w1))
                    maks = maks - 360 * Int(maks / 360)
                    If maks > 50 And maks < 70 Then
                        lista(1) = lista(1) + 1
                        grupa(1, lista(1)) = fig(w2)
                    ElseIf maks > 110 And maks < 130 Then
                        lista(2) = lista(2) + 1
                        grupa(2, lista(2)) = fig(w2)
                    ElseIf maks > 170 And maks < 190 Then
                        lista(3) = lista(3) + 1
                        grupa(3, lista(3)) = fig(w2)
                    End If
                Next w2
                For i1 = 1 To 3
                    If lista(i1) = 0 Then Exit For
                Next i1
                If i1 = 4 Then
                    For i1 = 1 To lista(1)
                        For i2 = 1 To lista(2)
                            For i3 = 1 To lista(3)
                                ' A trapez is the anchor plus one point each from buckets 1, 2 and
                                ' 3, chained by code 3, with code 7 closing between the bucket-3
                                ' point and the anchor. It is stored in pl(2, 1..4, n).
                                If av(fig(w1), grupa(1, i1)) = 3 And av(grupa(1, i1), grupa(2, i2)) = 3 And av(grupa(2, i2), grupa(3, i3)) = 3 And
                                    av(grupa(3, i3), fig(w1)) = 7 Then
                                    l2 = l2 + 1
                                    pl(2, 1, l2) = fig(w1)
                                    pl(2, 2, l2) = grupa(1, i1)
                                    pl(2, 3, l2) = grupa(2, i2)
                                    pl(2, 4, l2) = grupa(3, i3)
                                End If
                            Next i3
                        Next i2
                    Next i1
                End If
            Next w1

            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then
                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j
            ' Reported when the group has at least four members and at least one trapez was found,
            ' four points each.
            If l > 3 And l2 > 0 Then
                l0 = 5
                lf = l2
                ls = 4
                Do
                    IleFigur()
                    l1 = l1 + 1
                    If horoskop <> "figuryEfem" Then
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Else
                        figpla(l1) = "trapez"
                        zbierzPlanety()
                    End If

                Loop Until lf = 0
            End If

        Loop
' Section for krzyż (kind 6, checkbox 5) and półkrzyż (kind 7, checkbox 4), built from code-4
' pairs.
cont301:
        If horoskop = "figuryEfem" And Not chkFigura_fig(4) And Not chkFigura_fig(5) Then GoTo cont302
        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l26
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l26
            If s1(pla) = 1000 Then GoTo l26

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l27
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l27
                If s1(planet) = 1000 Then GoTo l27
                If av(planet, pla) = 4 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l27:
            Next planet
l26:
        Next pla
        Do '''dopóki
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then
                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j

            ' Members are pruned first: tab(w1) = 1 keeps a member that, with some two others,
            ' meets one of the tested code-4/code-7 combinations. Since And binds tighter than Or,
            ' the second alternative (w1–i1 code 7, w2–i1 code 4) is tested without the i1 <> w2
            ' condition.
            If l > 2 Then
                For w1 = 1 To l
                    tab(w1) = 0
                    For w2 = 1 To l
                        If w1 <> w2 Then
                            For i1 = 1 To l
                                If i1 <> w2 And av(fig(w1), fig(w2)) = 4 And (av(fig(w1), fig(i1)) = 4 And av(fig(w2), fig(i1)) = 7) Or
                                   av(fig(w1), fig(i1)) = 7 And av(fig(w2), fig(i1)) = 4 Then
                                    tab(w1) = 1
                                    Exit For
                                End If
                            Next i1
                        End If
                    Next w2
                Next w1
                j = 0

                ' Kept members move to the front of fig and l shrinks to their count.
                For w1 = 1 To l
                    If tab(w1) Then
                        j = j + 1
                        fig(j) = fig(w1)
                    End If
                Next w1
                l = j
            End If

            ' Each opposite pair (code 7) with a third member at code 4 to both ends gives a
            ' półkrzyż triple in pl(1, ...). A fourth member later in fig than the third, at code
            ' 7 to the third and code 4 to both ends, makes a krzyż in pl(2, ...).
            If l > 2 Then
                l2 = 0
                ile4 = 0
                For w1 = 1 To l
                    For w2 = w1 + 1 To l
                        For i1 = 1 To l
                            If i1 <> w1 And i1 <> w2 And av(fig(w1), fig(w2)) = 7 And
                                    av(fig(w1), fig(i1)) = 4 And av(fig(w2), fig(i1)) = 4 Then
                                l2 = l2 + 1
                                pl(1, 1, l2) = fig(w1)
                                pl(1, 2, l2) = fig(w2)
                                pl(1, 3, l2) = fig(i1)
                                If l > 3 Then
                                    For i2 = i1 + 1 To l
                                        If av(fig(i1), fig(i2)) = 7 And
                                            av(fig(w1), fig(i2)) = 4 And av(fig(w2), fig(i2)) = 4 Then
                                            ile4 = ile4 + 1
                                            pl(2, 1, ile4) = fig(w1)
                                            pl(2, 2, ile4) = fig(w2)
                                            pl(2, 3, ile4) = fig(i1)
                                            pl(2, 4, ile4) = fig(i2)
                                        End If
                                    Next i2
                                End If
                            End If
                        Next i1
                    Next w2
                Next w1
                ' Crosses are reported first. When a cross is not shown (checkbox 5 off in
                ' ephemeris mode), l1 is stepped back so the numbering stays continuous.
                If ile4 > 0 Then
                    l0 = 6
                    lf = ile4
                    ls = 4
                    Do
                        IleFigur()

                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(5) Then
                            figpla(l1) = "krzyż"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                        ' The condition reduces to drawing mode with wyrazOpt = "krzyż" and no
                        ' ufp, or ephemeris mode with checkbox 4 set. Half-cross triples whose
                        ' three members all still appear in fig(1..l) are then discarded, the rest
                        ' compacted, and l2 updated.
                        If Not (horoskop <> "figuryEfem" And Not (wyrazOpt = "krzyż" And Not ufp) Or horoskop = "figuryEfem" And Not chkFigura_fig(4)) Then
                            For w1 = 1 To l2
                                tab(w1) = 0
                                j = 0
                                For i1 = 1 To l
                                    For i2 = 1 To 3
                                        If pl(1, i2, w1) = fig(i1) Then
                                            j = j + 1
                                            Exit For
                                        End If
                                    Next i2
                                Next i1
                                ' j counts how many of the triple's points are still present in
                                ' fig.
                                If j < 3 Then
                                    tab(w1) = 1
                                End If
                            Next w1
                            j = 0
                            For w1 = 1 To l2
                                If tab(w1) Then
                                    j = j + 1
                                    For i1 = 1 To 3
                                        pl(1, i1, j) = pl(1, i1, w1)
                                    Next i1

                                End If
                            Next w1
                            l2 = j
                        End If
                    Loop Until lf = 0

                End If
                ' Half-crosses are drawn unless only the cross was requested without ufp; in
                ' ephemeris mode checkbox 4 decides.
                If l2 > 0 Then
                    l0 = 7
                    lf = l2
                    ls = 3
                    Do
                        IleFigur()

                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" And Not (wyrazOpt = "krzyż" And Not ufp) Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(4) Then
                            figpla(l1) = "półkrzyż"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                    Loop Until lf = 0

                End If
            End If
        Loop
' Section for palec boży (kind 8, checkbox 7) and bumerang (kind 9, checkbox 8), built from code-6
' pairs.
cont302:
        If horoskop = "figuryEfem" And Not chkFigura_fig(7) And Not chkFigura_fig(8) Then GoTo cont303
        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l38
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l38
            If s1(pla) = 1000 Then GoTo l38

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l39
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l39
                If s1(planet) = 1000 Then GoTo l39
                If av(planet, pla) = 6 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l39:
            Next planet
l38:
        Next pla
        Do '''dopóki
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then

                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j

            ' Pruning keeps a member that, with two others, forms code 6 / code 6 / code 3 in one
            ' of the tested arrangements. As in the cross section, the second alternative skips
            ' the i1 <> w2 test.
            If l > 2 Then
                For w1 = 1 To l
                    tab(w1) = 0
                    For w2 = 1 To l
                        If w1 <> w2 Then
                            For i1 = 1 To l
                                If i1 <> w2 And av(fig(w1), fig(w2)) = 6 And (av(fig(w1), fig(i1)) = 6 And av(fig(w2), fig(i1)) = 3) Or
                                   av(fig(w1), fig(i1)) = 3 And av(fig(w2), fig(i1)) = 6 Then
                                    tab(w1) = 1
                                    Exit For
                                End If
                            Next i1
                        End If
                    Next w2
                Next w1
                j = 0

                For w1 = 1 To l
                    If tab(w1) Then
                        j = j + 1
                        fig(j) = fig(w1)
                    End If
                Next w1
                l = j
            End If

            ' Each code-3 pair with a third member at code 6 to both ends is stored as a triple in
            ' pl(1, ...).
            If l > 2 Then
                l2 = 0
                For w1 = 1 To l
                    For w2 = w1 + 1 To l
                        For i1 = 1 To l
                            If i1 <> w1 And i1 <> w2 And av(fig(w1), fig(w2)) = 3 And
                               av(fig(w1), fig(i1)) = 6 And av(fig(w2), fig(i1)) = 6 Then
                                l2 = l2 + 1
                                pl(1, 1, l2) = fig(w1)
                                pl(1, 2, l2) = fig(w2)
                                pl(1, 3, l2) = fig(i1)
                            End If
                        Next i1
                    Next w2
                Next w1
                ' l0 is not set before this loop; it becomes 9 or 8 just before a figure is shown.
                If l2 > 0 Then
                    lf = l2
                    ls = 3
                    Do

                        IleFigur()
                        j = 0
                        ' Boomerang points are any points 1..18, with no enablement filter, that
                        ' have code 7 to a group member which is itself the code-6 apex over a
                        ' code-3 pair in the group.
                        For pla = 1 To 18
                            For i1 = 1 To l
                                If av(pla, fig(i1)) = 7 Then
                                    For i2 = 1 To l
                                        For i3 = 1 To l
                                            If av(fig(i1), fig(i2)) = 6 And av(fig(i1), fig(i3)) = 6 And av(fig(i2), fig(i3)) = 3 Then
                                                ' A point is added when the inner loop runs through
                                                ' to j + 1. With j = 0 the loop body never runs, so
                                                ' the first such point is always taken.
                                                For i4 = 1 To j
                                                    If lista(j) = pla Then Exit For
                                                Next i4
                                                If i4 = j + 1 Then
                                                    j = j + 1
                                                    lista(j) = pla
                                                End If
                                            End If

                                        Next i3
                                    Next i2
                                End If
                            Next i1
                        Next pla
                        ' Bumerang needs at least one such point and the option: wyrazOpt =
                        ' "bumerang" in drawing mode, or checkbox 8.
                        If j > 0 And (horoskop <> "figuryEfem" And wyrazOpt = "bumerang" Or horoskop = "figuryEfem" And chkFigura_fig(8)) Then
                            l0 = 9
                            l1 = l1 + 1
                            For i1 = l + 1 To l + j
                                fig(i1) = lista(i1 - l)
                                lista(i1 - l) = 0
                                fp = fp + Mid(ng, 2 * fig(i1) + 1, 2)

                            Next i1
                            l = l + j
                            If horoskop <> "figuryEfem" Then
                                figkolko(graph)
                                If odkryj = "" Then Exit Sub
                            ElseIf horoskop = "figuryEfem" Then
                                figpla(l1) = "bumerang"
                                zbierzPlanety()
                            Else
                                l1 = l1 - 1
                            End If
                        End If
                        ' Palec boży is shown unless only the boomerang was asked for without ufp,
                        ' or in ephemeris mode with checkbox 7. The drawing branch first clears
                        ' the fp points from fig, as the stella branch does. Here a drawn figure
                        ' with odkryj set stays in this inner loop rather than restarting the
                        ' group loop.
                        If horoskop <> "figuryEfem" And (wyrazOpt <> "bumerang" Or ufp) Or horoskop = "figuryEfem" And chkFigura_fig(7) Then
                            l0 = 8
                            l1 = l1 + 1
                            If horoskop <> "figuryEfem" Then
                                For w = 1 To Len(fp) / 2
                                    i1 = Val(Mid(fp, 2 * w - 1, 2))
                                    For pla = 1 To 18
                                        If fig(pla) = i1 Then fig(pla) = 0
                                    Next pla
                                Next w
                                figkolko(graph)
                                If odkryj = "" Then Exit Sub

                            ElseIf horoskop = "figuryEfem" Then
                                figpla(l1) = "palec boży"
                                zbierzPlanety()
                            Else
                                l1 = l1 - 1
                            End If
                        End If
                    Loop Until lf = 0
                End If
            End If

        Loop
' Section for latawiec (kind 12, checkbox 9), mistyczny prostokąt (kind 13, checkbox 11) and
' trójkąt syntetyczny (kind 11, checkbox 12), collecting pairs of code 3 or 5.
cont303:
        If horoskop = "figuryEfem" And Not chkFigura_fig(9) And
           Not chkFigura_fig(11) And Not chkFigura_fig(12) Then GoTo cont304

        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l50
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l50
            If s1(pla) = 1000 Then GoTo l50

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l51
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l51
                If s1(planet) = 1000 Then GoTo l51
                If av(planet, pla) = 3 Or av(planet, pla) = 5 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If

l51:
            Next planet

l50:
        Next pla
        ' ile8 is zeroed only here, outside the group loop, so pl(8, ...) keeps growing across
        ' groups.
        ile8 = 0
        Do
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then

                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j


            ' Pruning keeps a member that, with two others, forms codes 3, 5 and 7 in one of the
            ' tested arrangements. zapL records the pruned count.
            If l > 2 Then
                For pla = 1 To 18
                    tab(pla) = 0
                Next pla
                For w1 = 1 To l

                    For w2 = 1 To l
                        If w1 <> w2 Then
                            For i1 = 1 To l
                                If i1 <> w2 Then
                                    If av(fig(w1), fig(w2)) = 3 And (av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 7 Or
                                       av(fig(w2), fig(i1)) = 5 And av(fig(w1), fig(i1)) = 7) Or
                                     av(fig(w1), fig(w2)) = 5 And av(fig(w1), fig(i1)) = 7 And av(fig(w2), fig(i1)) = 3 Then
                                        tab(w1) = 1
                                        Exit For
                                    End If
                                End If
                            Next i1
                        End If
                    Next w2

                Next w1
                j = 0
                For w1 = 1 To l
                    If tab(w1) Then
                        j = j + 1
                        fig(j) = fig(w1)
                    End If
                Next w1
                l = j
                zapL = l
            End If

            ' Each opposite pair (code 7) with a third member at code 3 to one end and 5 to the
            ' other yields a trójkąt syntetyczny triple in pl(1, ...). A fourth member at code 5
            ' to the third, with each opposite end having the same code to both, makes a kite in
            ' pl(2, ...) and in pl(8, ...). A fourth at code 7 to the third, repeating the 3/5
            ' pattern, makes a rectangle in pl(3, ...).
            If l > 2 Then
                l2 = 0
                ile4 = 0
                ileProst = 0
                For w1 = 1 To l
                    For w2 = w1 + 1 To l
                        If av(fig(w1), fig(w2)) = 7 Then
                            For i1 = 1 To l
                                If i1 <> w1 And i1 <> w2 And av(fig(w1), fig(i1)) = 3 And av(fig(w2), fig(i1)) = 5 Or
                            av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 3 Then
                                    l2 = l2 + 1
                                    pl(1, 1, l2) = fig(w1)
                                    pl(1, 2, l2) = fig(w2)
                                    pl(1, 3, l2) = fig(i1)
                                    For i2 = 1 To l
                                        If i2 <> w1 And i2 <> w2 And i2 <> i1 Then
                                            If av(fig(i1), fig(i2)) = 5 Then
                                                If (av(fig(w1), fig(i1)) = 3 And av(fig(w1), fig(i2)) = 3 Or
                                            av(fig(w1), fig(i1)) = 5 And av(fig(w1), fig(i2)) = 5) And
                                           (av(fig(w2), fig(i1)) = 3 And av(fig(w2), fig(i2)) = 3 Or
                                            av(fig(w2), fig(i1)) = 5 And av(fig(w2), fig(i2)) = 5) Then
                                                    ile4 = ile4 + 1
                                                    ile8 = ile8 + 1
                                                    pl(2, 1, ile4) = fig(w1)
                                                    pl(2, 2, ile4) = fig(w2)
                                                    pl(2, 3, ile4) = fig(i1)
                                                    pl(2, 4, ile4) = fig(i2)
                                                    pl(8, 1, ile8) = fig(w1)
                                                    pl(8, 2, ile8) = fig(w2)
                                                    pl(8, 3, ile8) = fig(i1)
                                                    pl(8, 4, ile8) = fig(i2)
                                                End If
                                            ElseIf av(fig(i1), fig(i2)) = 7 Then
                                                If av(fig(w1), fig(i2)) = 3 And av(fig(w2), fig(i2)) = 5 Or
                                                   av(fig(w1), fig(i2)) = 5 And av(fig(w2), fig(i2)) = 3 Then
                                                    ileProst = ileProst + 1
                                                    pl(3, 1, ileProst) = fig(w1)
                                                    pl(3, 2, ileProst) = fig(w2)
                                                    pl(3, 3, ileProst) = fig(i1)
                                                    pl(3, 4, ileProst) = fig(i2)
                                                End If
                                            End If
                                        End If

                                    Next i2
                                End If
                            Next i1
                        End If
                    Next w2
                Next w1
                zapL = l
                ' Kite pruning keeps a member that has code 3, 5 or 7 to another member in the
                ' tested positions; any one of the three suffices because the tests are joined
                ' with Or.
                If l > 3 And ile4 > 0 Then
                    For w1 = 1 To l
                        tab(w1) = 0
                        For w2 = 1 To l
                            If w1 <> w2 Then
                                For i1 = 1 To l
                                    If i1 <> w1 And i1 <> w2 Then
                                        For i2 = 1 To l
                                            If i2 <> i1 Then
                                                If av(fig(w1), fig(w2)) = 3 Or
                                av(fig(w1), fig(i1)) = 5 Or
                                av(fig(w1), fig(i2)) = 7 Then
                                                    tab(w1) = 1
                                                    Exit For
                                                End If
                                            End If
                                        Next i2
                                    End If
                                Next i1
                            End If
                        Next w2
                    Next w1
                    ' Each member dropped clears flagi for every kite that contains it, and lLat
                    ' becomes the count of kept members.
                    j = 0
                    For w1 = 1 To ile4
                        flagi(w1) = 1
                    Next w1
                    For w1 = 1 To l
                        If tab(w1) Then
                            j = j + 1
                            fig(j) = fig(w1)
                        Else
                            For i1 = 1 To ile4
                                For i2 = 1 To 4
                                    If pl(2, i2, i1) = fig(w1) Then
                                        flagi(i1) = 0
                                        Exit For
                                    End If
                                Next i2
                            Next i1
                        End If
                    Next w1
                    lLat = j
                    j = 0
                    ' Kites still flagged move to the front of pl(2, ...) and ile4 becomes their
                    ' count. pl(8, ...) is left unfiltered.
                    For w1 = 1 To ile4
                        If flagi(w1) Then
                            j = j + 1
                            For i1 = 1 To 4
                                pl(2, i1, j) = pl(2, i1, w1)
                            Next i1
                        End If
                    Next w1
                    ile4 = j
                End If
                ' l is put back to the count saved in zapL before the rectangle pruning.
                l = zapL
                ' Rectangle pruning works the same way, but a member needs all three codes (3, 5
                ' and 7) at once. lProst becomes the kept count and ileProst the number of
                ' surviving rectangles.
                If l > 3 And ileProst > 0 Then
                    For w1 = 1 To l
                        tab(w1) = 0
                        For w2 = 1 To l
                            If w1 <> w2 Then
                                For i1 = 1 To l
                                    If i1 <> w1 And i1 <> w2 Then
                                        For i2 = 1 To l
                                            If i2 <> i1 Then
                                                If av(fig(w1), fig(w2)) = 3 And av(fig(w1), fig(i1)) = 5 And
                            av(fig(w1), fig(i2)) = 7 Then
                                                    tab(w1) = 1
                                                    Exit For
                                                End If
                                            End If
                                        Next i2
                                    End If
                                Next i1
                            End If
                        Next w2
                    Next w1
                    j = 0
                    For w1 = 1 To ileProst
                        flagi(w1) = 1
                    Next w1
                    For w1 = 1 To l
                        If tab(w1) Then
                            j = j + 1
                            fig(j) = fig(w1)
                        Else
                            For i1 = 1 To ileProst
                                For i2 = 1 To 4
                                    If pl(3, i2, i1) = fig(w1) Then
                                        flagi(i1) = 0
                                        Exit For
                                    End If
                                Next i2
                            Next i1
                        End If
                    Next w1
                    lProst = j
                    j = 0
                    For w1 = 1 To ileProst
                        If flagi(w1) Then
                            j = j + 1
                            For i1 = 1 To 4
                                pl(3, i1, j) = pl(3, i1, w1)
                            Next i1
                        End If
                    Next w1
                    ileProst = j
                End If
                ' Kites need more than three kept members and at least two kites. lLat is set only
                ' by the kite pruning, so when that step is skipped it keeps its earlier value, 0
                ' at first.
                If lLat > 3 And ile4 > 1 Then
                    l0 = 12
                    lf = ile4
                    ls = 4
                    Do
                        IleFigur()

                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(9) Then
                            figpla(l1) = "latawiec"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                        ' True in drawing mode with ufp, or in ephemeris mode with checkbox 12.
                        ' Only trójkąt syntetyczny triples whose three points all appear in
                        ' fig(1..l) are then kept, the opposite of the half-cross rule.
                        If Not (Not ufp And horoskop <> "figuryEfem" Or horoskop = "figuryEfem" And Not chkFigura_fig(12)) Then
                            For w1 = 1 To l2
                                tab(w1) = 0
                                j = 0
                                For i1 = 1 To l
                                    For i2 = 1 To 3
                                        If pl(1, i2, w1) = fig(i1) Then
                                            j = j + 1
                                            Exit For
                                        End If
                                    Next i2
                                Next i1
                                If j = 3 Then
                                    tab(w1) = 1
                                End If
                            Next w1
                            j = 0
                            For w1 = 1 To l2
                                If tab(w1) Then
                                    j = j + 1
                                    For i1 = 1 To 3
                                        pl(1, i1, j) = pl(1, i1, w1)
                                    Next i1

                                End If
                            Next w1
                            l2 = j
                        End If
                    Loop Until lf = 0
                End If
                ' Rectangles need more than three members kept by the rectangle pruning;
                ' afterwards the same triple filter is applied.
                If lProst > 3 And ileProst > 0 Then
                    l0 = 13
                    lf = ileProst
                    ls = 4
                    Do
                        IleFigur()

                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub

                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(11) Then
                            figpla(l1) = "mistyczny prostokąt"

                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                        If Not (Not ufp And horoskop <> "figuryEfem" Or horoskop = "figuryEfem" And Not chkFigura_fig(12)) Then
                            For w1 = 1 To l2
                                tab(w1) = 0
                                j = 0
                                For i1 = 1 To l
                                    For i2 = 1 To 3
                                        If pl(1, i2, w1) = fig(i1) Then
                                            j = j + 1
                                            Exit For
                                        End If
                                    Next i2
                                Next i1
                                If j = 3 Then
                                    tab(w1) = 1
                                End If
                            Next w1
                            j = 0
                            For w1 = 1 To l2
                                If tab(w1) Then
                                    j = j + 1
                                    For i1 = 1 To 3
                                        pl(1, i1, j) = pl(1, i1, w1)
                                    Next i1

                                End If
                            Next w1
                            l2 = j
                        End If

                    Loop Until lf = 0
                End If
                ' Synthetic triangles are drawn unless a latawiec, mistyczny prostokąt or trapez
                ' was requested without ufp; in ephemeris mode checkbox 12 decides.
                If l > 2 And l2 > 0 Then
                    l0 = 11
                    lf = l2
                    ls = 3
                    Do

                        IleFigur()

                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" And Not ((wyrazOpt = "latawiec" Or wyrazOpt = "mistyczny prostokąt" Or
                    wyrazOpt = "trapez") And Not ufp) Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(12) Then
                            figpla(l1) = "trójkąt syntetyczny"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                    Loop Until lf = 0
                End If
            End If
        Loop
' Section for wielki trygon (kind 3, checkbox 6), from code-5 pairs, needing more than two pairs.
cont304:
        If horoskop = "figuryEfem" And Not chkFigura_fig(6) Then GoTo cont305
        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l60
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l60
            If s1(pla) = 1000 Then GoTo l60

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l61
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l61
                If s1(planet) = 1000 Then GoTo l61
                If av(planet, pla) = 5 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l61:
            Next planet
l60:
        Next pla
        Do '''dopóki
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 2 Then Exit Do
            GrupowaniePlanet()
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then

                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j

            ' A member is kept when it and two other members are pairwise code 5.
            If l > 2 Then
                For w1 = 1 To l
                    tab(w1) = 0
                    For w2 = 1 To l
                        If w1 <> w2 Then
                            For i1 = 1 To l
                                If i1 <> w2 And av(fig(w1), fig(w2)) = 5 And av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 5 Then
                                    tab(w1) = 1
                                    Exit For
                                End If
                            Next i1
                        End If
                    Next w2

                Next w1
                j = 0
                For w1 = 1 To l
                    If tab(w1) Then
                        j = j + 1
                        fig(j) = fig(w1)
                    End If
                Next w1
                l = j
            End If
            ' Three members taken in increasing fig order and pairwise code 5 form a triple in
            ' pl(1, ...), so each triangle is stored once.
            If l > 2 Then
                l2 = 0
                For w1 = 1 To l
                    For w2 = w1 + 1 To l
                        For i1 = w2 + 1 To l

                            If av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 5 And av(fig(w1), fig(w2)) = 5 Then
                                l2 = l2 + 1
                                pl(1, 1, l2) = fig(w1)
                                pl(1, 2, l2) = fig(w2)
                                pl(1, 3, l2) = fig(i1)
                                ' With ufp in drawing mode, or checkbox 6 in ephemeris mode, a
                                ' triple is withdrawn when some kite in pl(8, ...) holds all three
                                ' of its points; l2 - 1 lets the next triple overwrite the slot.
                                ' For example, kite (A, B, C, D) and triple (B, C, D) give i4 = 3.
                                If Not (Not ufp And horoskop <> "figuryEfem" Or horoskop = "figuryEfem" And Not chkFigura_fig(6)) Then

                                    For i2 = 1 To ile8
                                        i4 = 0
                                        For i3 = 1 To 4
                                            If pl(8, i3, i2) = fig(w1) Or pl(8, i3, i2) = fig(w2) Or pl(8, i3, i2) = fig(i1) Then

                                                i4 = i4 + 1
                                            End If

                                        Next i3
                                        If i4 = 3 Then
                                            l2 = l2 - 1
                                            Exit For
                                        End If

                                    Next i2
                                End If
                            End If
                        Next i1
                    Next w2
                Next w1
                If l2 > 0 Then
                    l0 = 3
                    lf = l2
                    ls = 3
                    Do

                        IleFigur()

                        l1 = l1 + 1
                        ' Drawn unless a latawiec was requested without ufp.
                        If horoskop <> "figuryEfem" And Not (wyrazOpt = "latawiec" And Not ufp) Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(6) Then
                            figpla(l1) = "wielki trygon"
                            zbierzPlanety()

                        Else
                            l1 = l1 - 1
                        End If
                    Loop Until lf = 0
                End If
            End If

        Loop
' Section for bisekstyl (kind 10, checkbox 13), from code-3 pairs.
cont305:
        If horoskop = "figuryEfem" And Not chkFigura_fig(13) Then GoTo cont306
        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l70
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l70
            If s1(pla) = 1000 Then GoTo l70

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l71
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l71
                If s1(planet) = 1000 Then GoTo l71
                If av(planet, pla) = 3 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l71:
            Next planet
l70:
        Next pla
        Do '''dopóki
            If horoskop <> "figuryEfem" And odkryj = "" Then GoTo cont3
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then

                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j


            ' Pruning keeps a member that, with two others, forms codes 3, 3 and 5 in one of the
            ' tested arrangements.
            If l > 2 Then
                For w1 = 1 To l
                    tab(w1) = 0
                    For w2 = 1 To l
                        If w1 <> w2 Then
                            For i1 = 1 To l
                                If i1 <> w2 And av(fig(w1), fig(w2)) = 3 And (av(fig(w1), fig(i1)) = 3 And av(fig(w2), fig(i1)) = 5) Or
                               av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 3 Then
                                    tab(w1) = 1
                                    Exit For
                                End If
                            Next i1
                        End If
                    Next w2

                Next w1
                j = 0
                For w1 = 1 To l
                    If tab(w1) Then
                        j = j + 1
                        fig(j) = fig(w1)
                    End If
                Next w1
                l = j
            End If

            ' Each code-5 pair with a third member at code 3 to both ends is a triple. The same
            ' kite test as for wielki trygon can withdraw it, here under checkbox 13.
            If l > 2 Then
                l2 = 0
                For w1 = 1 To l
                    For w2 = w1 + 1 To l
                        For i1 = 1 To l
                            If i1 <> w1 And i1 <> w2 And av(fig(w1), fig(w2)) = 5 And av(fig(w1), fig(i1)) = 3 And av(fig(w2), fig(i1)) = 3 Then
                                l2 = l2 + 1
                                pl(1, 1, l2) = fig(w1)
                                pl(1, 2, l2) = fig(w2)
                                pl(1, 3, l2) = fig(i1)
                                If Not (Not ufp And horoskop <> "figuryEfem" Or horoskop = "figuryEfem" And Not chkFigura_fig(13)) Then

                                    For i2 = 1 To ile8
                                        i4 = 0
                                        For i3 = 1 To 4
                                            If pl(8, i3, i2) = fig(w1) Or pl(8, i3, i2) = fig(w2) Or pl(8, i3, i2) = fig(i1) Then

                                                i4 = i4 + 1
                                            End If

                                        Next i3
                                        If i4 = 3 Then
                                            l2 = l2 - 1
                                            Exit For
                                        End If

                                    Next i2
                                End If
                            End If
                        Next i1
                    Next w2
                Next w1
                If l2 > 0 Then
                    l0 = 10
                    lf = l2
                    ls = 3
                    Do

                        IleFigur()

                        l1 = l1 + 1
                        ' Drawn unless a latawiec, trapez or wielki sekstyl was requested without
                        ' ufp.
                        If horoskop <> "figuryEfem" And Not ((wyrazOpt = "latawiec" Or wyrazOpt = "trapez" Or
                    wyrazOpt = "wielki sekstyl") And Not ufp) Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(13) Then
                            figpla(l1) = "bisekstyl"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                    Loop Until lf = 0
                End If
            End If
        Loop
' Section for trójkąt dynamiczny (kind 14, checkbox 2), from pairs of code 4 or 5.
cont306:
        If horoskop = "figuryEfem" And Not chkFigura_fig(2) Then GoTo cont3
        ZerowaniePlanet()
        For pla = 1 To 18
            If (horoskop = "figuryEfem" And Not pewu(pla)) Or
                    (Not figAscc And pla = 13) Or (Not figMCc And pla = 14) Or (bezdom1 = "t" And pla = 2) Then GoTo l80
            If pla = 6 And Not figCer1 Or pla = 9 And Not figsek Or
                pla = 10 And Not figkwa Or pla = 11 And Not figtry Or
                pla = 12 And Not figkwi Or pla = 13 And Not figAscc Or
                pla = 14 And Not figMCc Or (pla = 15 Or pla = 18) And Not figwez1 Or
                pla = 16 And Not figokt Or pla = 17 And Not figdec Then GoTo l80
            If s1(pla) = 1000 Then GoTo l80

            For planet = 1 + pla To 18
                If (horoskop = "figuryEfem" And Not pewu(planet)) Or
                    (Not figAscc And planet = 13) Or (Not figMCc And planet = 14) Or (bezdom1 = "t" And planet = 2) Then GoTo l81
                If planet = 6 And Not figCer1 Or planet = 9 And Not figsek Or
                    planet = 10 And Not figkwa Or planet = 11 And Not figtry Or
                    planet = 12 And Not figkwi Or planet = 13 And Not figAscc Or
                    planet = 14 And Not figMCc Or (planet = 15 Or planet = 18) And Not figwez1 Or
                    planet = 16 And Not figokt Or planet = 17 And Not figdec Then GoTo l81
                If s1(planet) = 1000 Then GoTo l81
                If av(planet, pla) = 4 Or av(planet, pla) = 5 Then
                    k = k + 1
                    a(k) = pla
                    b(k) = planet
                End If
l81:
            Next planet
l80:
        Next pla
        Do '''dopóki
            ' This loop leaves with Exit Do rather than jumping to cont3; both reach the end
            ' because cont3 follows the loop.
            If horoskop <> "figuryEfem" And odkryj = "" Then Exit Do
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For w1 = 1 To k
                For w2 = 1 To l
                    If fig(w2) = a(w1) Then
                        For i1 = 1 To l
                            If fig(i1) = b(w1) Then

                                a(w1) = 0
                                b(w1) = 0
                            End If
                        Next i1
                    End If
                Next w2
            Next w1
            j = 0
            For w1 = 1 To k
                If a(w1) Then
                    j = j + 1
                    a(j) = a(w1)
                    b(j) = b(w1)
                End If
            Next w1
            k = j

            ' Pruning keeps a member that, with two others, forms codes 4, 5 and 6 in one of the
            ' tested arrangements.
            If l > 2 Then
                For pla = 1 To 18
                    tab(pla) = 0
                Next pla
                For w1 = 1 To l
                    For w2 = 1 To l
                        If w1 <> w2 Then
                            For i1 = 1 To l
                                If i1 <> w2 Then
                                    If av(fig(w1), fig(w2)) = 4 And (av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 6 Or
                                                av(fig(w2), fig(i1)) = 5 And av(fig(w1), fig(i1)) = 6) Or
                                               av(fig(w1), fig(w2)) = 5 And av(fig(w1), fig(i1)) = 6 And av(fig(w2), fig(i1)) = 4 Then
                                        tab(w1) = 1
                                        Exit For
                                    End If
                                End If
                            Next i1
                        End If
                    Next w2

                Next w1
                j = 0
                For w1 = 1 To l
                    If tab(w1) Then
                        j = j + 1
                        fig(j) = fig(w1)
                    End If
                Next w1
                l = j
            End If

            ' Each code-6 pair with a third member at code 4 to one end and 5 to the other is a
            ' triple. The w1/w2 <> i1 checks apply only to the first alternative.
            If l > 2 Then
                l2 = 0
                For w1 = 1 To l
                    For w2 = w1 + 1 To l
                        If av(fig(w1), fig(w2)) = 6 Then
                            For i1 = 1 To l

                                If w1 <> i1 And w2 <> i1 And av(fig(w1), fig(i1)) = 4 And
                                av(fig(w2), fig(i1)) = 5 Or av(fig(w1), fig(i1)) = 5 And av(fig(w2), fig(i1)) = 4 Then
                                    l2 = l2 + 1
                                    pl(1, 1, l2) = fig(w1)
                                    pl(1, 2, l2) = fig(w2)
                                    pl(1, 3, l2) = fig(i1)
                                End If
                            Next i1
                        End If
                    Next w2
                Next w1
                ' Triples are shown three points each; in ephemeris mode only with checkbox 2,
                ' otherwise l1 is stepped back.
                If l2 > 0 Then
                    l0 = 14
                    lf = l2
                    ls = 3
                    Do

                        IleFigur()

                        l1 = l1 + 1
                        If horoskop <> "figuryEfem" Then
                            figkolko(graph)
                            If odkryj = "" Then Exit Sub
                        ElseIf horoskop = "figuryEfem" And chkFigura_fig(2) Then
                            figpla(l1) = "trójkąt dynamiczny"
                            zbierzPlanety()
                        Else
                            l1 = l1 - 1
                        End If
                    Loop Until lf = 0
                End If
            End If
        Loop

' Every section's abandon path and the last section's normal exit end here.
cont3:
    End Sub

End Module
