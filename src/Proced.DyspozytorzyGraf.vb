' Lays out and draws one graph for each value of nc from 1 to lp, under the planetary dispositors
' heading it prints, on the Graphics surface passed in. Horizontal positions wspx are computed for
' the elements whose b entry equals nc. Graphs with a non-empty nadcykl string take their columns
' from Hor. The others are placed row by row from a start row, then spread downward and upward
' along wla links, starting again from another row at the Ponownie label whenever SprawdzMiejsce
' leaves byl above 0. Each graph is then centred and its glyphs printed. Last come arrows between
' adjacent rows, offset lines for same-row pairs, circles for self-ruled elements and elliptical
' arcs for cycle members.
Partial Module Proced

    ''' <summary>
    ''' par becomes tryb. It selects the column of h0 and dyspoz, decides whether podglowka and the
    ''' derivation line are printed (value 1) and picks the placement suffix. Every hprint, hline
    ''' and okrag call draws on graph. The heading is printed only while nc is 1, so one call draws
    ''' all lp graphs under one heading.
    ''' </summary>
    Public Sub dyspozytorzyGraf(par As Byte, graph As Graphics)

        Dim idx2 As Integer
        Dim licznik1 As Single, licznik As Single
        Dim zet1 As Double
        Dim tryb As Byte = par
        Dim ile1 As Byte, ile2 As Byte
        ' ima(x) keeps, for each element x of the graph, the element reached by following wla
        ' upward. l00(j) counts how many elements end at j, and ilu(1) and ilu(2) keep the first
        ' two distinct end points, later ordered by size.
        Dim ima(12) As Integer
        Dim ilu(2) As Integer
        Dim l00(12) As Integer
        Dim idx1 As Integer
        ' odstL and odstP first measure free space left and right of an element while its siblings
        ' are spread, and later hold the smallest and largest x of the graph for centring.
        Dim kf As Single, odstL As Single
        ' a00 and a02 receive -1 or 0 per cycle member from CShort of a Boolean and shift where
        ' arrows leaving that member begin.
        Dim a00(12) As Single
        ' l7 counts restarts: it chooses the next start row and, once it passes 2*pion(nc), stops
        ' byl from triggering further restarts.
        Dim l7 As Single, odstP As Single
        Dim a02(12) As Single
        Dim a0 As Double, a1 As Double, zeta1 As Double, xe As Double, zet3 As Double
        Dim ye As Double, zet4 As Double, zetk As Double, zeta0 As Double, zeta As Double

        For nc As Short = 1 To lp
            wyraz3 = nadcykl(nc)
            ' A non-empty nadcykl(nc) takes the cycle branch with Hor columns; an empty one takes
            ' the row-by-row placement with restarts.
            If nadcykl(nc) <> "" Then
                ' k1 is set straight to h0(tryb, nc), the value the other branch's final Loop
                ' Until waits for, so kj grows by the same amount at the end of either branch.
                k1 = h0(tryb, nc)
                ' nadcykl(nc) is read as consecutive two-digit element numbers, e.g. "0311" gives
                ' elements 3 and 11, and each of them gets the value 2 in a, which later selects
                ' arc drawing.
                For af As Byte = 1 To Len(nadcykl(nc)) / 2
                    a(CShort(Mid(nadcykl(nc), 2 * af - 1, 2))) = 2
                Next af
                For ag As Byte = 1 To 12
                    If b(ag) = nc Then
                        ' Each Hor unit is half a skok. With skok 10, przesungraf 0, lewyskraj 1
                        ' and Hor 5, x = 10*1 + 10*4/2 = 30.
                        wspx(nc, ag) = skok * (przesungraf(nc) + 1) + skok * (Hor(nc, ag) - lewyskraj(nc)) / 2
                        ' Applies only to cycles of more than seven members. Members in Hor column
                        ' 3 move left by a third of skok and those in column 7 move right. Their
                        ' non-cycle subordinates one row lower (wla pointing at them, a below 2)
                        ' move the same amount, so the arrow between them keeps its slope.
                        If a(ag) = 2 And Len(nadcykl(nc)) / 2 > 7 Then
                            If Hor(nc, ag) = 3 Then
                                wspx(nc, ag) = wspx(nc, ag) - skok / 3
                                For ah As Byte = 1 To 12
                                    If b(ah) = nc And Ver(nc, ah) = Ver(nc, ag) + 1 And wla(ah) = ag And a(ah) < 2 Then
                                        wspx(nc, ah) = wspx(nc, ah) - skok / 3
                                    End If
                                Next ah
                            ElseIf Hor(nc, ag) = 7 Then
                                wspx(nc, ag) = wspx(nc, ag) + skok / 3
                                For ai As Byte = 1 To 12
                                    If b(ai) = nc And Ver(nc, ai) = Ver(nc, ag) + 1 And wla(ai) = ag And a(ai) < 2 Then
                                        wspx(nc, ai) = wspx(nc, ai) + skok / 3
                                    End If
                                Next ai
                            End If
                        End If
                    End If
                Next ag
            Else
                ' Group data is rebuilt for every graph without a cycle, because l00, ilu and ima
                ' describe only the elements whose b equals nc.
                ilu(1) = 0
                ilu(2) = 0
                For j0 As Byte = 1 To 12
                    l00(j0) = 0
                Next j0
                For ijk As Byte = 1 To 12
                    If b(ijk) = nc Then
                        '1 - wyodrębnienie elementów na które można dzielić
                        'linię i rozdzielenie ich na grupy
                        j = ijk
                        ' Climbs wla until Ver reaches 1 or an element rules itself; the self test
                        ' ends the climb on a self-ruled element. Example: element 5 at Ver 3 with
                        ' wla(5)=2, and wla(2)=9 at Ver 1, gives ima(5)=9.
                        Do While Ver(nc, j) > 1
                            If j = wla(j) Then
                                Exit Do
                            End If
                            j = wla(j)
                        Loop
                        ima(ijk) = j
                        l00(j) = l00(j) + 1
                        ' Only the first two distinct end points are kept; elements under a third
                        ' one match neither group when rows are counted below.
                        If ilu(1) = 0 Then
                            ilu(1) = j
                        ElseIf ilu(2) = 0 And j <> ilu(1) Then
                            ilu(2) = j
                        End If
                    End If
                Next ijk
                '2 - ustalenie sposobu wyrównywania
                If l00(ilu(1)) < l00(ilu(2)) Then
                    swapInt(ilu(1), ilu(2))
                End If
                ile1 = 0
                ile2 = 0
                ' ile1 and ile2 count how many elements of the start row winda(nc) belong to each
                ' group; the start row is filled with ile1 elements of the larger group before any
                ' of the other.
                For ijk As Byte = 1 To 12
                    If b(ijk) = nc And Ver(nc, ijk) = winda(nc) Then
                        If ima(ijk) = ilu(1) Then
                            ile1 = ile1 + 1
                        ElseIf ima(ijk) = ilu(2) Then
                            ile2 = ile2 + 1
                        End If
                    End If
                Next ijk
                ' With l7 and byl at 0, the reset block under the Do is skipped on the first
                ' attempt.
                l7 = 0
                byl = 0

' Target of every GoTo in the placement code; jumping here leaves all nested loops, and because
' byl is still above 0 the reset block runs at once.
Ponownie:
                Do
                    ' The reset clears a, done and wspx for this graph's elements, so every
                    ' element placed in the abandoned attempt is placed again.
                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                        'wyzerowanie tablic
                        For j1 As Byte = 1 To 12
                            If b(j1) = nc Then
                                a(j1) = 0
                                done(nc, j1) = 0
                                wspx(nc, j1) = 0
                            End If
                        Next j1
                        k1 = 0
                        l7 = l7 + 1
                        ' Start rows are tried in this order. For pion 3: l7 = 1 and 2 use the row
                        ' of element k2 taken from byl; l7 = 3, 4 and 5 use rows 3, 2 and 1; l7 =
                        ' 6 uses najszer with width szero; l7 = 7 shows the message.
                        If l7 < pion(nc) Then
                            k2 = byl
                            poziom(nc) = Len(plant(nc, Ver(nc, k2))) / 2
                            winda(nc) = Ver(nc, k2)
                        ElseIf l7 < (2 * pion(nc)) Then
                            poziom(nc) = Len(plant(nc, CByte(2 * pion(nc) - l7))) / 2
                            winda(nc) = (2 * pion(nc) - l7)
                        ElseIf l7 = (2 * pion(nc)) Then
                            poziom(nc) = szero(nc)
                            winda(nc) = najszer(nc)
                        Else
                            ' The message asks for the chart data to be passed on so the
                            ' positioning algorithm can be improved. Since l7 now exceeds
                            ' 2*pion(nc), later byl values no longer restart, and the layout
                            ' continues with the row of the last attempt.
                            MsgBox("Przekaż dane horoskopowe autorom programu w celu poprawy algorytmu pozycjonowania planet grafu", MsgBoxStyle.Exclamation, "Pozycjonowanie planet grafu dyspozytorów")
                        End If
                        ' The group split is recounted because it depends on which elements lie on
                        ' the new start row.
                        ile1 = 0
                        ile2 = 0
                        For ijk As Byte = 1 To 12
                            If b(ijk) = nc And Ver(nc, ijk) = winda(nc) Then
                                If ima(ijk) = ilu(1) Then
                                    ile1 = ile1 + 1
                                ElseIf ima(ijk) = ilu(2) Then
                                    ile2 = ile2 + 1
                                End If
                            End If
                        Next ijk
                    End If

                    'lk2 - liczba ustawionych planet
                    lk2 = 0
                    ' Fills the start row slot by slot until lk2 equals poziom(nc). Each pass
                    ' picks one element l0 in row order, places it, may add its siblings, and may
                    ' place its ruler above.
                    Do
                        lk1 = 0
                        zet = 0
                        ' Row strings in plant(nc, row) hold two-digit element numbers converted
                        ' to integers on assignment. Three kinds of unplaced element are accepted,
                        ' tried in that order for each entry, and the first match ends the scan:
                        ' one in the current group whose ruler sits one row higher, one of a
                        ' same-row c=2 pair on row 1, and one that rules itself.
                        For ap As Byte = 1 To poziom(nc)
                            wyraz1 = Mid(plant(nc, winda(nc)), 2 * ap - 1, 2)
                            l2 = wyraz1
                            ' Comparisons give -1 for True, so the index is 1 until lk2 reaches
                            ' ile1 while a second group exists, then 1-(-1)=2. With ile1 = 3,
                            ' slots 1 to 3 take group ilu(1) and later slots take ilu(2).
                            If a(l2) = 0 And ima(l2) = ilu(1 - (lk2 >= ile1 And ilu(2) > 0)) _
                                  And ileplanet(wla(l2)) > lk1 _
                                  And Ver(nc, l2) = Ver(nc, wla(l2)) + 1 Then
                                lk1 = ileplanet(wla(l2))
                                l0 = l2
                                Exit For
                            ElseIf a(l2) = 0 And c(l2) = 2 And c(wla(l2)) = 2 And Ver(nc, l2) = 1 Then
                                lk1 = 2
                                l0 = l2
                                Exit For
                            ElseIf a(l2) = 0 And l2 = wla(l2) Then
                                lk1 = 1
                                l0 = l2
                                Exit For
                            End If
                        Next ap
                        ' lk2 is the slot number of the element being placed in this row.
                        lk2 = lk2 + 1
                        ' For a c=2 element where it or its ruler has more than one subordinate,
                        ' slots are spaced two apart (2*lk2 - 1.5), leaving room for the
                        ' subordinates below.
                        If c(l0) = 2 And (ileplanet(wla(l0)) > 1 And ileplanet(l0) > 0 _
                            Or ileplanet(l0) > 1 And ileplanet(wla(l0)) > 0) Then
                            wspx(nc, l0) = (szero(nc) - poziom(nc)) / 2 + skok * (przesungraf(nc) + 2 * lk2 - 1.5)
                        Else
                            ' Rows narrower than szero are indented by half the difference. With
                            ' skok 10, szero 6, poziom 4, przesungraf 0: slot 1 gets 10*1 + 10*1 =
                            ' 20, slot 2 gets 30.
                            wspx(nc, l0) = skok * (szero(nc) - poziom(nc)) / 2 + skok * (przesungraf(nc) + lk2)
                        End If
                        ' Placement protocol used throughout: set wspx, put the element in k2,
                        ' call SprawdzMiejsce(nc), restart if byl came back above 0 within the l7
                        ' limit, and only then mark the element with a value of 1 in a.
                        k2 = l0
                        SprawdzMiejsce(nc)
                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                            GoTo Ponownie
                        End If
                        a(l0) = 1
                        zet = zet + wspx(nc, l0)

                        ' When the chosen element's ruler has several subordinates, or it belongs
                        ' to a row-1 pair, its siblings are placed in the following slots so that
                        ' they stay next to each other.
                        If lk1 > 1 Then
                            'Wypełnianie poziomu ciągami elementów
                            For ar As Byte = 1 To poziom(nc)
                                wyraz1 = Mid(plant(nc, winda(nc)), 2 * ar - 1, 2)
                                l2 = wyraz1
                                If l2 <> l0 And a(l2) = 0 And wla(l2) = wla(l0) _
                                      And Ver(nc, l2) = Ver(nc, wla(l2)) + 1 Then
                                    lk2 = lk2 + 1
                                    wspx(nc, l2) = skok * (szero(nc) - poziom(nc)) / 2 + skok * (przesungraf(nc) + lk2)
                                    zet = zet + wspx(nc, l2)
                                    k2 = l2
                                    SprawdzMiejsce(nc)
                                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                                        GoTo Ponownie
                                    End If
                                    a(l2) = 1
                                ElseIf c(l2) = 2 And c(l0) = 2 And l0 <> l2 And winda(nc) = 1 Then
                                    lk2 = lk2 + 1
                                    If ileplanet(l2) > 1 And ileplanet(l0) > 0 Or ileplanet(l0) > 1 And ileplanet(l2) > 0 Then
                                        wspx(nc, l2) = (szero(nc) - poziom(nc)) / 2 + skok * (przesungraf(nc) + 2 * lk2 - 1.5)
                                    Else
                                        wspx(nc, l2) = (szero(nc) - poziom(nc)) / 2 + skok * (przesungraf(nc) + lk2)
                                    End If

                                    zet = zet + wspx(nc, l2)
                                    k2 = l2
                                    SprawdzMiejsce(nc)
                                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                                        GoTo Ponownie
                                    End If
                                    a(l2) = 1
                                End If
                            Next ar
                        End If
                        ' If the ruler one row up is still unplaced, it gets the mean of the x
                        ' values added to zet in this pass. Subtracting the Boolean makes the
                        ' divisor 1 when ileplanet is 0: siblings at 20, 30 and 40 with ileplanet
                        ' 3 give 30.
                        If a(wla(l0)) = 0 And Ver(nc, l0) = Ver(nc, wla(l0)) + 1 Then
                            wspx(nc, wla(l0)) = zet / (ileplanet(wla(l0)) - (ileplanet(wla(l0)) = 0))
                            k2 = wla(l0)
                            SprawdzMiejsce(nc)
                            If byl > 0 And l7 <= (2 * pion(nc)) Then
                                GoTo Ponownie
                            End If
                            a(wla(l0)) = 1
                        End If
                    Loop Until lk2 = poziom(nc)

                    ' Repeats five spreading passes until k1 equals h0(tryb, nc). This procedure
                    ' only resets k1 (at a restart and after each graph), so progress towards the
                    ' end comes through the calls it makes.
                    Do
                        'cykl obejmuje pionowe pozycjonowanie planet
                        If k1 < h0(tryb, nc) Then
                            ' Downward pass: a placed element with exactly one subordinate hands
                            ' its x to that subordinate in the next row, provided done(nc, next
                            ' row) is still below that row's element count.
                            For ijk1 As Byte = winda(nc) To pion(nc)
                                For ijk As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                    wyraz = Mid(plant(nc, ijk1), 2 * ijk - 1, 2)
                                    l0 = wyraz
                                    If a(l0) = 1 And ileplanet(l0) = 1 Then
                                        If done(nc, ijk1 + 1) < Len(plant(nc, ijk1 + 1)) / 2 Then
                                            For ijk2 As Byte = 1 To Len(plant(nc, ijk1 + 1)) / 2
                                                wyraz1 = Mid(plant(nc, ijk1 + 1), 2 * ijk2 - 1, 2)
                                                l2 = wyraz1
                                                If wla(l2) = l0 And Ver(nc, l2) = Ver(nc, l0) + 1 Then
                                                    wspx(nc, l2) = wspx(nc, l0)
                                                    k2 = l2
                                                    SprawdzMiejsce(nc)
                                                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                        GoTo Ponownie
                                                    End If
                                                    a(l2) = 1
                                                End If
                                            Next ijk2
                                        End If
                                    End If
                                Next ijk
                            Next ijk1
                        End If
                        ' Upward pass: an element that is the only subordinate of an unplaced
                        ' ruler gives the ruler in the row above the same x.
                        If k1 < h0(tryb, nc) Then
                            For ijk1 As Integer = winda(nc) To 2 Step -1
                                For ijk As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                    wyraz = Mid(plant(nc, ijk1), 2 * ijk - 1, 2)
                                    l0 = wyraz

                                    'jeżeli element jest jedynym elementem swojego władcy, władca
                                    'dostaje w linii powyżej takie samo położenie
                                    If ileplanet(wla(l0)) = 1 And a(wla(l0)) = 0 And a(l0) = 1 Then
                                        If done(nc, ijk1 - 1) < Len(plant(nc, ijk1 - 1)) / 2 Then
                                            For ijk2 As Byte = 1 To Len(plant(nc, ijk1 - 1)) / 2
                                                wyraz1 = Mid(plant(nc, ijk1 - 1), 2 * ijk2 - 1, 2)
                                                l1 = wyraz1
                                                If wla(l0) = l1 And a(l1) = 0 Then
                                                    wspx(nc, l1) = wspx(nc, l0)
                                                    k2 = l1
                                                    SprawdzMiejsce(nc)
                                                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                        GoTo Ponownie
                                                    End If
                                                    a(l1) = 1
                                                End If
                                            Next ijk2
                                        End If
                                    End If
                                Next ijk
                            Next ijk1
                        End If

                        ' Upward pass for rulers with several subordinates: the missing siblings
                        ' of l0 are placed around it, then the ruler l1 is put at the mean of all
                        ' of them.
                        If k1 < h0(tryb, nc) Then
                            For ijk1 As Short = winda(nc) To 2 Step -1
                                For ijk As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                    wyraz1 = Mid(plant(nc, ijk1), 2 * ijk - 1, 2)
                                    l0 = wyraz1

                                    If a(l0) = 1 And a(wla(l0)) = 0 And done(nc, ijk1 - 1) < Len(plant(nc, ijk1 - 1)) / 2 Then
                                        l1 = wla(l0)
                                        zet = 0
                                        lk2 = 0
                                        ' lk2 and zet start from the siblings already placed in
                                        ' this row, so the loop below adds only the missing ones
                                        ' and the final mean covers all of them.
                                        For ijk2 As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                            wyraz1 = Mid(plant(nc, ijk1), 2 * ijk2 - 1, 2)
                                            l2 = wyraz1
                                            If wla(l2) = l1 And a(l2) = 1 Then
                                                lk2 = lk2 + 1
                                                zet = zet + wspx(nc, l2)
                                            End If
                                        Next ijk2

                                        ' Repeats until every subordinate of l1 is placed. Each
                                        ' pass recomputes free space and sibling extent, because
                                        ' the previous pass changed the row.
                                        Do While lk2 < ileplanet(l1)
                                            ' Free space starts as the distance to the graph edges
                                            ' at przesungraf*skok and (przesungraf+szero+1)*skok,
                                            ' then shrinks to the nearest placed element on each
                                            ' side.
                                            odstL = wspx(nc, l0) - (przesungraf(nc) * skok)

                                            odstP = (przesungraf(nc) * skok + ((szero(nc) + 1) * skok) - wspx(nc, l0))

                                            zeta0 = wspx(nc, l0)
                                            zeta = wspx(nc, l0)

                                            For ijk2 As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                                wyraz1 = Mid(plant(nc, ijk1), 2 * ijk2 - 1, 2)
                                                l2 = wyraz1
                                                If l2 <> l0 And a(l2) = 1 Then
                                                    If wla(l2) = l1 Then
                                                        If wspx(nc, l2) < zeta0 Then
                                                            zeta0 = wspx(nc, l2)
                                                        ElseIf wspx(nc, l2) > zeta Then
                                                            zeta = wspx(nc, l2)
                                                        End If
                                                    ElseIf wspx(nc, l2) < wspx(nc, l0) Then
                                                        ' A non-sibling left of l0 zeroes zeta0, and one
                                                        ' right of the siblings' extent zeroes zeta; a zero
                                                        ' disables placing beyond that end when the gap
                                                        ' equals skok.
                                                        zeta0 = 0.0
                                                    ElseIf wspx(nc, l2) > zeta Then
                                                        zeta = 0.0
                                                    End If
                                                    If wspx(nc, l2) < wspx(nc, l0) And (wspx(nc, l0) - wspx(nc, l2)) < odstL Then
                                                        odstL = wspx(nc, l0) - wspx(nc, l2)
                                                    ElseIf wspx(nc, l2) > wspx(nc, l0) And (wspx(nc, l2) - wspx(nc, l0)) < odstP Then
                                                        odstP = wspx(nc, l2) - wspx(nc, l0)
                                                    End If
                                                End If
                                            Next ijk2
                                            'zeta0 - określa lewe ramię kąta
                                            'zeta - określa prawe ramię kąta
                                            a1 = 91
                                            z3 = 91
                                            z4 = 0
                                            z5 = 0
                                            ' With at least two siblings placed and at least one
                                            ' missing, z3 and z4 become the smallest and largest
                                            ' sibling x (elements ik and jk). wyraz starts with
                                            ' the two-character piece of ng at position 2*ik+1.
                                            If lk2 > 1 And ileplanet(l1) - lk2 >= 1 Then
                                                For ile1 = 1 To Len(plant(nc, ijk1)) / 2
                                                    wyraz1 = Mid(plant(nc, ijk1), 2 * ile1 - 1, 2)
                                                    idx1 = wyraz1
                                                    If wspx(nc, idx1) < z3 And a(idx1) = 1 And wla(idx1) = l1 Then
                                                        z3 = wspx(nc, idx1)
                                                        ik = idx1
                                                        wyraz = Mid(ng, 2 * ik + 1, 2)
                                                    End If

                                                    If wspx(nc, idx1) > z4 And a(idx1) = 1 And wla(idx1) = l1 Then
                                                        z4 = wspx(nc, idx1)
                                                        jk = idx1
                                                    End If
                                                Next ile1
                                                ' Two placed siblings more than skok+3 apart get the
                                                ' missing ones spread evenly between them: z3 20, z4
                                                ' 50, ileplanet 4, lk2 2 give step 30/3, so x 30 and
                                                ' 40.
                                                If lk2 = 2 And z4 - z3 > (skok + 3) Then
                                                    a1 = z4 - z3
                                                    jk = 0
                                                    For ile2 = 1 To Len(plant(nc, ijk1)) / 2
                                                        wyraz1 = Mid(plant(nc, ijk1), 2 * ile2 - 1, 2)
                                                        l2 = wyraz1

                                                        If a(l2) = 0 And wla(l2) = l1 Then
                                                            jk = jk + 1
                                                            wspx(nc, l2) = z3 + jk * a1 / (ileplanet(l1) - lk2 + 1)
                                                            zet = zet + wspx(nc, l2)
                                                            k2 = l2
                                                            SprawdzMiejsce(nc)
                                                            If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                                lk2 = lk2 + jk
                                                                GoTo Ponownie
                                                            End If
                                                            a(l2) = 1
                                                        End If
                                                    Next ile2
                                                    lk2 = lk2 + jk
                                                Else
                                                    ' Otherwise the placed siblings are chained left to
                                                    ' right by repeatedly taking the nearest one right
                                                    ' of ik, and each one's ng piece is appended to
                                                    ' wyraz, giving an ordered list read back two
                                                    ' characters at a time.
                                                    For ile1 = 1 To lk2 - 1
                                                        a1 = wspx(nc, jk) - wspx(nc, ik)
                                                        For ile2 = 1 To Len(plant(nc, ijk1)) / 2
                                                            wyraz1 = Mid(plant(nc, ijk1), 2 * ile2 - 1, 2)
                                                            idx1 = wyraz1
                                                            If a(idx1) = 1 And wla(idx1) = l1 Then
                                                                If wspx(nc, idx1) > wspx(nc, ik) And (wspx(nc, idx1) - wspx(nc, ik)) <= a1 Then
                                                                    a1 = wspx(nc, idx1) - wspx(nc, ik)
                                                                    idx2 = idx1
                                                                End If
                                                            End If
                                                        Next ile2
                                                        ik = idx2
                                                        wyraz = wyraz + Mid(ng, 2 * ik + 1, 2)
                                                    Next ile1

                                                    ' Finds the smallest adjacent gap a1 and the widest
                                                    ' gap z5 starting at jk. Siblings at 20, 30 and 60
                                                    ' give gaps 10 and 30; since 30 >= 2*10, z5 becomes
                                                    ' 30+10 = 40, a spot inside the widest gap.
                                                    a1 = z4 - z3
                                                    For ile1 = 2 To lk2
                                                        wyraz1 = Mid(wyraz, 2 * ile1 - 3, 2)
                                                        idx1 = wyraz1
                                                        wyraz1 = Mid(wyraz, 2 * ile1 - 1, 2)
                                                        idx2 = wyraz1
                                                        If wspx(nc, idx2) - wspx(nc, idx1) < a1 Then
                                                            a1 = wspx(nc, idx2) - wspx(nc, idx1)
                                                            ik = idx1
                                                        End If
                                                        If wspx(nc, idx2) - wspx(nc, idx1) > z5 Then
                                                            z5 = wspx(nc, idx2) - wspx(nc, idx1)
                                                            jk = idx1
                                                        End If
                                                    Next ile1

                                                    If z5 >= 2 * a1 Then
                                                        z5 = wspx(nc, jk) + a1
                                                    Else
                                                        z5 = 0
                                                    End If
                                                End If
                                            End If
                                            ' Rules for a missing sibling, tried in this order:
                                            ' the spot z5, a shift of two skok, a shift of one
                                            ' skok, a spot beyond the sibling extent, the middle
                                            ' of the free span for the last one, and otherwise
                                            ' even spreading over the whole free span.
                                            For ijk2 As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                                wyraz1 = Mid(plant(nc, ijk1), 2 * ijk2 - 1, 2)
                                                l2 = wyraz1
                                                If wla(l2) = l1 And a(l2) = 0 Then
                                                    If z5 > 0 Then
                                                        wspx(nc, l2) = z5
                                                        zet = zet + wspx(nc, l2)
                                                        k2 = l2
                                                        SprawdzMiejsce(nc)
                                                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                            GoTo Ponownie
                                                        End If
                                                        a(l2) = 1
                                                        lk2 = lk2 + 1

                                                    ElseIf (odstL > (2 * skok + 3) Or odstP > (2 * skok + 3)) And (ileplanet(l2) > 1 And ileplanet(l0) > 0 Or ileplanet(l0) > 1 And ileplanet(l2) > 0) Then
                                                        ' Shifts by two skok toward the wider side. With
                                                        ' True = -1, odstL >= odstP gives wspx(l0) - 2*skok
                                                        ' (left), otherwise + 2*skok; applies only when one
                                                        ' of l0 and l2 has more than one subordinate and the
                                                        ' other at least one.
                                                        wspx(nc, l2) = wspx(nc, l0) + 2 * skok * (odstL >= odstP) - 2 * skok * (odstP > odstL)
                                                        zet = zet + wspx(nc, l2)
                                                        k2 = l2
                                                        SprawdzMiejsce(nc)
                                                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                            GoTo Ponownie
                                                        End If
                                                        a(l2) = 1
                                                        lk2 = lk2 + 1

                                                    ElseIf odstL > (skok + 3) Or odstP > (skok + 3) Then
                                                        ' The same rule with a single skok when either side
                                                        ' has more than skok+3 of room.
                                                        wspx(nc, l2) = wspx(nc, l0) + skok * (odstL >= odstP) - skok * (odstP > odstL)
                                                        zet = zet + wspx(nc, l2)
                                                        k2 = l2
                                                        SprawdzMiejsce(nc)
                                                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                            GoTo Ponownie
                                                        End If
                                                        a(l2) = 1
                                                        lk2 = lk2 + 1

                                                    ElseIf odstL = skok Or odstP = skok Then
                                                        ' When the gap is exactly skok, the sibling goes one
                                                        ' skok beyond zeta0 or zeta, on the side whose
                                                        ' distance to its graph edge is larger. If neither
                                                        ' side qualifies nothing is placed, and the Do While
                                                        ' pass repeats.
                                                        If (zeta0 <= (wspx(nc, l0) - skok - 3) And zeta0 > 0) Or (zeta >= (wspx(nc, l0) + skok + 3) And zeta > 0) Then

                                                            If zeta0 - (skok * przesungraf(nc)) >= ((skok * (przesungraf(nc) + szero(nc) + 1)) - zeta) Then
                                                                wspx(nc, l2) = zeta0 - skok
                                                            Else
                                                                wspx(nc, l2) = zeta + skok
                                                            End If
                                                            zet = zet + wspx(nc, l2)
                                                            k2 = l2
                                                            SprawdzMiejsce(nc)
                                                            If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                                GoTo Ponownie
                                                            End If
                                                            a(l2) = 1
                                                            lk2 = lk2 + 1
                                                        End If

                                                    ElseIf lk2 = ileplanet(l1) - 1 Then
                                                        ' The last missing sibling takes the middle of the
                                                        ' free span: odstL 10 and odstP 30 put it at
                                                        ' wspx(l0)+10, halfway between wspx(l0)-10 and
                                                        ' wspx(l0)+30.
                                                        wspx(nc, l2) = wspx(nc, l0) + (odstP - odstL) / 2
                                                        zet = zet + wspx(nc, l2)
                                                        k2 = l2
                                                        SprawdzMiejsce(nc)
                                                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                            GoTo Ponownie
                                                        End If
                                                        a(l2) = 1
                                                        lk2 = lk2 + 1

                                                    Else
                                                        jk = 0
                                                        For ijk3 As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                                            wyraz1 = Mid(plant(nc, ijk1), 2 * ijk3 - 1, 2)
                                                            l2 = wyraz1
                                                            If wla(l2) = l1 And a(l2) = 0 Then
                                                                jk = jk + 1
                                                                ' lk2 and jk rise together, so the divisor stays at
                                                                ' the missing count plus one. With odstL 30, odstP
                                                                ' 30 and two missing, the step is 60/3 = 20, giving
                                                                ' wspx(l0)-10 and wspx(l0)+10.
                                                                wspx(nc, l2) = wspx(nc, l0) - odstL + jk * (odstP + odstL) / (ileplanet(l1) - lk2 + jk)
                                                                zet = zet + wspx(nc, l2)
                                                                k2 = l2
                                                                SprawdzMiejsce(nc)
                                                                If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                                    GoTo Ponownie
                                                                End If
                                                                a(l2) = 1
                                                                lk2 = lk2 + 1
                                                            End If
                                                        Next ijk3
                                                    End If
                                                End If
                                            Next ijk2
                                        Loop
                                        ' The ruler is centred over all its subordinates, whose x
                                        ' values have been added into zet.
                                        wspx(nc, l1) = zet / ileplanet(l1)
                                        k2 = l1
                                        SprawdzMiejsce(nc)
                                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                                            GoTo Ponownie
                                        End If
                                        a(l1) = 1

                                        ' If l1 and its unplaced ruler form a c=2 pair, the ruler
                                        ' is placed next, beside l1 toward the wider free side.
                                        If c(l1) = 2 And c(wla(l1)) = 2 And a(wla(l1)) = 0 Then
                                            odstL = wspx(nc, l1) - (przesungraf(nc) * skok)

                                            odstP = (przesungraf(nc) * skok + ((szero(nc) + 1) * skok) - wspx(nc, l1))
                                            l2 = wla(l1)
                                            ' Handled this way only when the ruler has
                                            ' subordinates and fewer than three elements end at it
                                            ' in l00; a ruler without subordinates goes one skok
                                            ' to the side.
                                            If ileplanet(l2) > 0 And l00(l2) < 3 Then
                                                For ijk2 As Byte = 1 To Len(plant(nc, ijk1 - 1)) / 2
                                                    wyraz1 = Mid(plant(nc, ijk1 - 1), 2 * ijk2 - 1, 2)
                                                    l2 = wyraz1
                                                    ' jest 2 means every other subordinate of l2 is
                                                    ' placed, so l2 goes to their mean. jest 1 means one
                                                    ' is still missing or has subordinates, so a fixed
                                                    ' offset is used.
                                                    jest = 0
                                                    If l2 <> l1 And a(l1) = 1 And a(l2) = 0 And c(l2) = 2 And _
                                                        wla(l2) = l1 And wla(l1) = l2 Then
                                                        If (ileplanet(l2) > 1 And ileplanet(l1) > 0) Or (ileplanet(l1) > 1 And ileplanet(l2) > 0) Then
                                                            jest = 1
                                                            zet = 0
                                                            For ijk3 As Byte = 1 To 12
                                                                If wla(ijk3) = l2 And ijk3 <> l1 Then
                                                                    If a(ijk3) = 1 Then
                                                                        jest = 2
                                                                        zet = zet + wspx(nc, ijk3)
                                                                    Else
                                                                        jest = 1
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Next ijk3
                                                        ElseIf ileplanet(l2) = 1 Then
                                                            For ijk3 As Byte = 1 To 12
                                                                If wla(ijk3) = l2 And ijk3 <> l1 And ileplanet(ijk3) > 0 Then
                                                                    jest = 1
                                                                    Exit For
                                                                End If
                                                            Next ijk3
                                                        End If

                                                        If jest = 2 Then
                                                            wspx(nc, l2) = zet / ileplanet(l2)
                                                        Else
                                                            If odstL > (skok + 3) Or odstP > (skok + 3) Then
                                                                ' The product of two Booleans is +1 only when both
                                                                ' are True, so a1 is 2*skok when jest is 1 and some
                                                                ' side has at least 2*skok of room, and skok
                                                                ' otherwise.
                                                                a1 = skok + skok * (odstL >= 2 * skok Or odstP >= 2 * skok) * (jest = 1)
                                                            ElseIf odstP > odstL Then
                                                                a1 = odstP
                                                            Else
                                                                a1 = odstL
                                                            End If

                                                            ' Moves l2 by a1 toward the wider side: with odstL
                                                            ' >= odstP the first term is -a1, so l2 lands left
                                                            ' of l1.
                                                            wspx(nc, l2) = wspx(nc, l1) + a1 * (odstL >= odstP) - a1 * (odstP > odstL)
                                                        End If
                                                        k2 = l2
                                                        SprawdzMiejsce(nc)
                                                        If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                            GoTo Ponownie
                                                        End If
                                                        a(l2) = 1

                                                    End If
                                                Next ijk2
                                            ElseIf ileplanet(l2) = 0 Then
                                                wspx(nc, l2) = wspx(nc, l1) + skok * (odstL >= odstP) - skok * (odstP > odstL)
                                                k2 = l2
                                                SprawdzMiejsce(nc)
                                                If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                    GoTo Ponownie
                                                End If
                                                a(l2) = 1
                                            End If

                                        End If
                                    End If
                                Next ijk
                            Next ijk1
                        End If

                        If k1 < h0(tryb, nc) Then
                            ' Downward pass from row 1: subordinates of a placed element in the
                            ' next row are centred under it, sharing its x when there is only one.
                            For ijk1 As Byte = 1 To pion(nc) - 1
                                For ijk As Byte = 1 To Len(plant(nc, ijk1)) / 2
                                    wyraz = Mid(plant(nc, ijk1), 2 * ijk - 1, 2)
                                    l0 = wyraz
                                    If a(l0) = 1 And done(nc, ijk1 + 1) < Len(plant(nc, ijk1 + 1)) / 2 Then
                                        For ijk2 As Byte = 1 To Len(plant(nc, ijk1 + 1)) / 2
                                            wyraz1 = Mid(plant(nc, ijk1 + 1), 2 * ijk2 - 1, 2)
                                            l1 = wyraz1
                                            If a(l1) = 0 And wla(l1) = l0 Then
                                                If ileplanet(l0) = 1 Then
                                                    wspx(nc, l1) = wspx(nc, l0)
                                                    k2 = l1
                                                    SprawdzMiejsce(nc)
                                                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                        GoTo Ponownie
                                                    End If
                                                    a(l1) = 1
                                                ElseIf ileplanet(l0) > 1 Then
                                                    odstL = wspx(nc, l0) - (przesungraf(nc) * skok)

                                                    odstP = (przesungraf(nc) * skok + ((szero(nc) + 1) * skok) - wspx(nc, l0))

                                                    For ijk3 As Byte = 1 To Len(plant(nc, ijk1 + 1)) / 2
                                                        wyraz1 = Mid(plant(nc, ijk1 + 1), 2 * ijk3 - 1, 2)
                                                        l2 = wyraz1
                                                        If a(l2) = 1 Then
                                                            If Math.Abs(wspx(nc, l0) - wspx(nc, l2)) < odstL Then
                                                                odstL = Math.Abs(wspx(nc, l0) - wspx(nc, l2))
                                                            End If
                                                            If Math.Abs(wspx(nc, l2) - wspx(nc, l0)) < odstP Then
                                                                odstP = Math.Abs(wspx(nc, l2) - wspx(nc, l0))
                                                            End If
                                                        End If
                                                    Next ijk3
                                                    idx2 = 0
                                                    For ijk3 As Byte = 1 To Len(plant(nc, ijk1 + 1)) / 2
                                                        wyraz1 = Mid(plant(nc, ijk1 + 1), 2 * ijk3 - 1, 2)
                                                        l2 = wyraz1
                                                        If wla(l2) = l0 Then
                                                            idx2 = idx2 + 1

                                                            ' If both sides have room, subordinates sit skok
                                                            ' apart around the ruler. For 3 subordinates and
                                                            ' skok 10, offsets are -20+10 = -10, 0 and +10.
                                                            If odstL > (skok * ((ileplanet(l0) + 1) / 2 - 1) + 3) And odstP > (skok * ((ileplanet(l0) + 1) / 2 - 1) + 3) Then
                                                                wspx(nc, l2) = wspx(nc, l0) - (ileplanet(l0) + 1) / 2 * skok + skok * idx2
                                                            Else
                                                                ' Otherwise the spacing shrinks to the smaller free
                                                                ' distance a1 (the Boolean products give a negated
                                                                ' value that Abs undoes). For 3 subordinates and a1
                                                                ' 9, offsets are -6, 0 and +6.
                                                                a1 = Math.Abs(odstL * (odstL <= odstP) + odstP * (odstP < odstL))
                                                                wspx(nc, l2) = wspx(nc, l0) - (ileplanet(l0) - 1) / ileplanet(l0) * a1 + 2 * a1 / ileplanet(l0) * (idx2 - 1)
                                                            End If
                                                            k2 = l2
                                                            SprawdzMiejsce(nc)
                                                            If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                                GoTo Ponownie
                                                            End If
                                                            a(l2) = 1
                                                        End If
                                                    Next ijk3
                                                End If
                                            End If

                                        Next ijk2
                                    End If
                                Next ijk
                            Next ijk1
                        End If
                        ' Final pass on row 1: for a placed c=2 element l0, its unplaced mutual
                        ' partner l1 is placed from its own subordinates or beside l0.
                        If k1 < h0(tryb, nc) Then
                            lk = 1

                            '2 - łączenie elementów najniższych
                            If done(nc, lk) < Len(plant(nc, lk)) / 2 Then
                                For ijk As Byte = 1 To Len(plant(nc, lk)) / 2
                                    wyraz = Mid(plant(nc, lk), 2 * ijk - 1, 2)
                                    l0 = wyraz
                                    If c(l0) = 2 And a(l0) = 1 Then

                                        For ijk1 As Byte = 1 To Len(plant(nc, lk)) / 2
                                            wyraz1 = Mid(plant(nc, lk), 2 * ijk1 - 1, 2)
                                            l1 = wyraz1

                                            If l1 <> l0 And c(l1) = 2 And wla(l0) = l1 And wla(l1) = l0 And a(l1) = 0 Then
                                                jest = 0
                                                ' A partner with no subordinates, or one that is
                                                ' ilu(2), goes one skok right of l0. With one
                                                ' subordinate it takes that subordinate's x once
                                                ' placed. With several it takes the mean of those
                                                ' placed, but not if one is still missing.
                                                If ileplanet(l1) = 0 Or ilu(2) = l1 Then
                                                    jest = 2
                                                    zet = wspx(nc, l0) + skok

                                                ElseIf ileplanet(l1) = 1 Then
                                                    For ijk2 As Byte = 1 To 12
                                                        If wla(ijk2) = l1 And ijk2 <> l0 And ileplanet(ijk2) > 0 Then
                                                            If a(ijk2) = 1 Then
                                                                jest = 2
                                                                zet = wspx(nc, ijk2)
                                                            Else
                                                                jest = 1
                                                                Exit For
                                                            End If
                                                        End If
                                                    Next ijk2
                                                ElseIf ileplanet(l1) > 1 Then
                                                    jest = 1
                                                    zet = 0
                                                    For ijk2 As Byte = 1 To 12
                                                        If wla(ijk2) = l1 And ijk2 <> l0 Then
                                                            If a(ijk2) = 1 Then
                                                                jest = 2
                                                                zet = zet + wspx(nc, ijk2)
                                                            Else
                                                                jest = 1
                                                                Exit For
                                                            End If
                                                        End If
                                                    Next ijk2
                                                End If
                                                If jest = 2 Then
                                                    ' The divisor becomes 1 when ileplanet(l1) is 0, so
                                                    ' the no-subordinate case yields wspx(l0)+skok
                                                    ' unchanged.
                                                    wspx(nc, l1) = zet / (ileplanet(l1) - (ileplanet(l1) = 0))
                                                    k2 = l1
                                                    SprawdzMiejsce(nc)
                                                    If byl > 0 And l7 <= (2 * pion(nc)) Then
                                                        GoTo Ponownie
                                                    End If
                                                    a(l1) = 1
                                                End If
                                            End If
                                        Next ijk1
                                    End If
                                Next ijk
                            End If
                        End If
                    Loop Until k1 = h0(tryb, nc)
                    ' The outer Do only wraps one attempt together with the Ponownie label; once
                    ' the spreading passes finish, it is left.
                    Exit Do
                Loop
            End If
            ' kj accumulates the k1 reached by every graph, and k1 is cleared for the next graph.
            kj = kj + k1
            k1 = 0
            If nc = 1 Then
                ' AktForm is tryb, or tryb+1 when tryb is 2, orient is True and drukuj is False,
                ' since subtracting True adds 1.
                AktForm = tryb - (tryb = 2 And orient = True And drukuj = False)
                hSize(9)
                hName("Arial")
                kredka(16)
                hlocate(1, 1)
                If tryb = 1 Then
                    podglowka(graph)
                    If aw = "e" Then
                        hprint("", graph)
                        ' When aw is "e", a blank line and the house number from dom follow the
                        ' header.
                        hprint("derywacja: dom" + Str(dom), graph)
                    End If
                End If

                hSize(10)
                If AktForm = 3 Then
                    ' The dotted vertical line is drawn only when AktForm is 3.
                    hlindot(22, 18, 22, 500, graph)
                End If
                ' Column 30 moves to 27 when gFlag is 2 and one further right when iDruk(9) is 1,
                ' because True counts as -1.
                hlocate(1, 30 + 3 * (gFlag = 2) - (iDruk(9) = 1))
                wstawLogo(graph)
                hprint("D Y S P O Z Y T O R Z Y   P L A N E T A R N I", graph)
                hlocate(4, 30 + 3 * (gFlag = 2) - (iDruk(9) = 1))
                ' iDruk(9) values 0 to 3 choose one of four rulership labels; other values print
                ' none.
                If iDruk(9) = 3 Then
                    hprint("Władztwo definiowane", graph)
                ElseIf iDruk(9) = 2 Then
                    hprint("Władztwo pojedyncze", graph)
                ElseIf iDruk(9) = 1 Then
                    hprint("Władztwo podwójne", graph)
                ElseIf iDruk(9) = 0 Then
                    hprint("Władztwo tradycyjne", graph)
                End If
                hlocate(wiersz, kolumna - 1)
                ' Suffix describing what the placement is based on: vertices in signs when gFlag
                ' is 2, otherwise planets in signs for tryb 1 and planets in houses for other
                ' values.
                If gFlag = 2 Then
                    hprint(" w/g wierzchołków w znakach", graph)
                ElseIf tryb = 1 Then
                    hprint(" w/g planet w znakach", graph)
                Else
                    hprint(" w/g planet w domach", graph)
                End If
                If dyspoz(tryb) > 0 Then
                    hlocate(1, 72)
                    ' planetyy is read as 7-character fields: dyspoz 2 gives characters 8 to 14.
                    hprint("gł.dyspozytor - " + Mid(planetyy, 7 * dyspoz(tryb) - 6, 7), graph)
                End If
                ' Size and font change here so that the element glyphs printed below use them.
                hSize(15)
                hName("Astrolog2")
            End If

            'wyśrodkowanie grafu w poziomie
            odstL = 91
            odstP = 0
            zeta0 = przesungraf(nc) * skok
            zeta = zeta0 + (szero(nc) + 1) * skok
            z3 = 91
            For ijk As Byte = 1 To 12
                If b(ijk) = nc Then
                    If wspx(nc, ijk) < odstL Then odstL = wspx(nc, ijk)
                    If wspx(nc, ijk) > odstP Then odstP = wspx(nc, ijk)
                End If
            Next ijk
            zeta0 = odstL - zeta0
            zeta = zeta - odstP
            ' Edges 0 and 70 with x from 10 to 40 give margins 10 and 30, so zet is 10 and the
            ' graph then spans 20 to 50.
            zet = (zeta - zeta0) / 2

            For ijk As Byte = 1 To 12
                If b(ijk) = nc Then
                    ' Colour is set per element before its glyph, and a00 and a02 are cleared so
                    ' non-cycle elements do not shift arrow starts.
                    barwa2(ijk)
                    a00(ijk) = 0
                    a02(ijk) = 0
                    wspx(nc, ijk) = wspx(nc, ijk) + zet
                    If a(ijk) > 0 Then
                        ' Only elements marked in a are printed here; element 1 is raised by a
                        ' further 0.2 (-0.4 + 0.2*True = -0.6).
                        hlocate(wspy(nc, ijk) - 0.4 + 0.2 * (ijk = 1), wspx(nc, ijk) - 0.8)
                        hprint(Mid(pla, ijk, 1), graph)
                    End If
                End If
            Next ijk

            If nadcykl(nc) <> "" Then
                ile1 = 0
                ile2 = 0
                ' ik3 keeps the old pionek. If an element with wew 1 lies at or above it, those
                ' elements are given new rows spread evenly below ik3. pionek is left holding the
                ' step size.
                ik3 = pionek
                For ijk2 As Byte = 1 To 12
                    If b(ijk2) = nc And wew(ijk2) = 1 Then
                        ile1 = ile1 + 1
                        If Ver(nc, ijk2) >= pionek Then
                            pionek = Ver(nc, ijk2)
                            ile2 = 1
                        End If
                    End If
                Next ijk2
                If ile2 = 1 Then
                    ile2 = pionek
                    ' Example: ik3 5 and three such elements give step (5-1)/4 = 1. The first row
                    ' handled gets Ver 4 and wspy 3*skopion, keeping wspy = skopion*(Ver-1).
                    pionek = ((ik3 - 1) / (ile1 + 1))
                    ij = 0
                    For jk3 As Short = ile2 To 2 Step -1
                        ij = ij + 1
                        For jk4 As Byte = 1 To 12
                            If b(jk4) = nc And wew(jk4) = 1 And Ver(nc, jk4) = jk3 Then
                                Ver(nc, jk4) = CByte(ik3 - ij * pionek)
                                wspy(nc, jk4) = (skopion * (ik3 - 1) - (ij * pionek) * skopion)
                                wew(jk4) = 2
                            End If
                        Next jk4
                    Next jk3
                End If


                ' Cycle-graph elements still unmarked in a are checked, marked and printed at
                ' their unshifted wspy and wspx.
                For ijk2 As Byte = 1 To 12
                    If b(ijk2) = nc And a(ijk2) = 0 Then
                        k2 = ijk2
                        SprawdzMiejsce(nc)
                        a(ijk2) = 1
                        barwa2(ijk2)
                        hlocate(wspy(nc, ijk2), wspx(nc, ijk2))
                        hprint(Mid(pla, ijk2, 1), graph)
                        If z3 = 1 Then
                            For ijk As Byte = 1 To 12
                                If b(ijk) = nc And a(ijk) = 0 And wla(ijk) = ijk2 Then
                                    wspx(nc, ijk) = wspx(nc, ijk) + z5 - z4
                                End If
                            Next ijk
                        End If
                    End If
                Next ijk2
            End If
            zeta1 = 0
            lk = 0

            If nadcykl(nc) <> "" Then
                zet1 = 0
                zet0 = 0
                zeta0 = 90
                zeta = 0
                z3 = 0
                For ijk As Byte = 1 To Len(nadcykl(nc)) / 2
                    ' a00 is -1 for cycle positions 2 up to half the cycle length, extended by
                    ' half a position when odwrót is "t", and only for elements with wew 0. A
                    ' five-member cycle gives positions 2 only ("n") or 2 and 3 ("t").
                    a00(CShort(Mid(nadcykl(nc), 2 * ijk - 1, 2))) = CShort(ijk > 1 And ijk <= Len(nadcykl(nc)) / 4 - 0.5 * (odwrót(nc) = "t") And wew(CShort(Mid(nadcykl(nc), 2 * ijk - 1, 2))) = 0)
                    ' a02 is -1 for positions in the second half with wew 0, except the last
                    ' position when odwrót is "n" or the first of that half when it is "t". A
                    ' six-member "n" cycle gives positions 4 and 5.
                    a02(CShort(Mid(nadcykl(nc), 2 * ijk - 1, 2))) = CShort(ijk >= Len(nadcykl(nc)) / 4 + 1 And wew(CShort(Mid(nadcykl(nc), 2 * ijk - 1, 2))) = 0 And _
                                Not (ijk = Len(nadcykl(nc)) / 4 + 1 And odwrót(nc) = "t" Or ijk = Len(nadcykl(nc)) / 2 And odwrót(nc) = "n"))
                    ij = Mid(nadcykl(nc), 2 * ijk - 1, 2)
                    ' Collects the members' rightmost x (zet0) with its y (z3), the y range, and
                    ' sums for the centroid zeta1, zet1.
                    If wspx(nc, ij) > zet0 Then
                        zet0 = wspx(nc, ij)
                        z3 = wspy(nc, ij)
                    End If
                    If wspy(nc, ij) < zeta0 Then zeta0 = wspy(nc, ij)
                    If wspy(nc, ij) > zeta Then zeta = wspy(nc, ij)

                    zeta1 = zeta1 + wspx(nc, ij)
                    zet1 = zet1 + wspy(nc, ij)
                    lk = lk + 1
                Next ijk
                zeta1 = zeta1 / lk
                zet1 = zet1 / lk
                zet0 = Math.Abs(zet0 - zeta1)
                ' The ellipse's vertical centre is the rightmost member's y for 5 or 9 members and
                ' the middle of the y range for 7; other lengths keep the mean y.
                If Len(nadcykl(nc)) / 2 = 5 Or Len(nadcykl(nc)) / 2 = 9 Then
                    zet1 = z3
                ElseIf Len(nadcykl(nc)) / 2 = 7 Then
                    zet1 = (zeta0 + zeta) / 2
                End If

                zeta0 = Math.Abs(zeta0 - zet1)
                zeta = Math.Abs(zeta - zet1)
                ' The vertical half-extent is the larger distance from the centre to the lowest or
                ' highest member.
                zet = zeta0

                If zeta > zet Then
                    zet = zeta
                End If

                ' Both half-extents are scaled by the same 7.03 and 5.585 factors used for glyph
                ' and arrow coordinates.
                zet0 = 7.03 * zet0
                zet = 5.585 * zet
                kf = 0.7
                ' Each cycle length, and for even lengths the odwrót value, picks its own
                ' horizontal and vertical radii licznik and licznik1; odd lengths get theirs per
                ' arc further down.
                If Len(nadcykl(nc)) / 2 = 3 Then
                    licznik = zet0 * Math.Sqrt((4 / 3))
                    licznik1 = zet
                ElseIf Len(nadcykl(nc)) / 2 = 4 Then
                    If odwrót(nc) = "n" Then
                        If zet0 > zet Then
                            ' Example for zet0 70, zet 50, kf 0.7 (1-kf*kf = 0.51): licznik =
                            ' Sqrt(4900 + 2500/0.51) ≈ 99.0 and licznik1 = Sqrt(2500 + 4900*0.51)
                            ' ≈ 70.7.
                            licznik = Math.Sqrt(zet0 * zet0 + zet * zet / (1 - kf * kf))
                            licznik1 = Math.Sqrt(zet * zet + zet0 * zet0 * (1 - kf * kf))
                        Else
                            licznik = Math.Sqrt(zet0 * zet0 + zet * zet * (1 - kf * kf))
                            licznik1 = Math.Sqrt(zet * zet + zet0 * zet0 / (1 - kf * kf))
                        End If
                    Else
                        licznik = zet0
                        licznik1 = zet
                    End If

                ElseIf Len(nadcykl(nc)) / 2 = 6 Then
                    'pionowy
                    If odwrót(nc) = "n" Then
                        licznik = zet0
                        licznik1 = zet * Math.Sqrt(4 / 3)
                    Else
                        'poziomy
                        licznik = zet0 * Math.Sqrt(9 / 8)
                        licznik1 = zet
                    End If
                ElseIf Len(nadcykl(nc)) / 2 = 8 Then
                    'pionowy
                    If odwrót(nc) = "n" Then
                        licznik = zet0 * Math.Sqrt(1 + (6 / 64))
                        licznik1 = zet * Math.Sqrt(9 / 8)
                    Else
                        'poziomy
                        licznik = zet0
                        licznik1 = zet
                    End If

                ElseIf Len(nadcykl(nc)) / 2 = 10 Then
                    If odwrót(nc) = "n" Then
                        licznik = zet0
                        licznik1 = zet * Math.Sqrt((9 / 8))
                    Else
                        licznik = zet0 * Math.Sqrt((8 / 6))
                        licznik1 = zet
                    End If

                ElseIf Len(nadcykl(nc)) / 2 = 12 Then
                    licznik = zet0
                    licznik1 = zet
                End If
            Else
                For j3 As Byte = 1 To 12
                    If b(j3) = nc Then
                        zeta1 = zeta1 + wspx(nc, j3)
                        lk = lk + 1
                    End If
                Next j3
                ' Graphs without a cycle need only the mean x.
                zeta1 = zeta1 / lk
            End If

            kredka(16)
            'Rysowanie strzałek od władców do planet podrzędnych
            For ijk As Byte = 1 To 12
                If b(ijk) = nc Then
                    ' Rulers exactly one row away get a straight arrow, provided the element is
                    ' marked 1 in a and has a ruler.
                    If Math.Abs(Ver(nc, ijk) - Ver(nc, wla(ijk))) = 1 And a(ijk) = 1 And wla(ijk) > 0 Then
                        ' The start x moves by a00 and a02 of the ruler. With a00 -1 the term is
                        ' -7, or -16 when the four-member "n" cycle test is True (7-9*(-1)=16);
                        ' a02 -1 moves it by +7 or +16.
                        m0 = 7.03 * wspx(nc, wla(ijk)) + (7 - 9 * (Len(nadcykl(nc)) / 2 = 4 And odwrót(nc) = "n" And Mid(ng, 2 * wla(ijk) + 1, 2) = Mid(nadcykl(nc), 3, 2))) * a00(wla(ijk)) - (7 - 9 * (Len(nadcykl(nc)) / 2 = 4 And odwrót(nc) = "n" And Mid(ng, 2 * wla(ijk) + 1, 2) = Mid(nadcykl(nc), 5, 2))) * a02(wla(ijk))
                        n0 = 5.585 * wspy(nc, wla(ijk))
                        m9 = 7.03 * wspx(nc, ijk)
                        n9 = 5.585 * wspy(nc, ijk)
                        kaa1 = 20
                        ' The line starts 20 units from the ruler's glyph and stops 20 units short
                        ' of the subordinate's, leaving both glyphs clear.
                        kaa2 = Math.Sqrt((m9 - m0) * (m9 - m0) + (n9 - n0) * (n9 - n0)) - 20
                        ' Equal x values give a zero angle directly instead of taking Atan of a
                        ' zero numerator. The angle is divided by q, the factor the arc code
                        ' multiplies angles by before Cos and Sin.
                        If wspx(nc, ijk) = wspx(nc, wla(ijk)) Then
                            z0 = 0
                        Else
                            z0 = Math.Atan((m0 - m9) / (n0 - n9)) / q
                        End If

                        ' A ruler that is a cycle member starts its arrow at a third of the angle.
                        If a(wla(ijk)) = 2 Then
                            m3 = m0 + fnx(kaa1, 180 - z0 / 3)
                            n3 = n0 + fny(kaa1, 180 - z0 / 3)
                        Else
                            m3 = m0 + fnx(kaa1, 180 - z0)
                            n3 = n0 + fny(kaa1, 180 - z0)
                        End If
                        m4 = m0 + fnx(kaa2, 180 - z0)
                        n4 = n0 + fny(kaa2, 180 - z0)
                        hline(m3, n3, m4, n4, graph)

                        ' Two 12-unit strokes at 20 degrees on either side of the line form the
                        ' arrowhead at its end.
                        m1 = m4 + fnx(12, -z0 - 20)
                        n1 = n4 + fny(12, -z0 - 20)
                        m2 = m4 + fnx(12, -z0 + 20)
                        n2 = n4 + fny(12, -z0 + 20)

                        hline(m1, n1, m4, n4, graph)
                        hline(m2, n2, m4, n4, graph)
                    ElseIf Ver(nc, ijk) = Ver(nc, wla(ijk)) And (c(ijk) = 2 And c(wla(ijk)) = 2) Then
                        'Łączenie elementów leżących w jednej linii
                        m1 = 7.03 * wspx(nc, ijk) + 20 * (wspx(nc, ijk) > wspx(nc, wla(ijk))) - 20 * (wspx(nc, ijk) < wspx(nc, wla(ijk)))
                        ' The pair's two links sit at different heights: -4 when ijk is below
                        ' wla(ijk), and -4+8 = +4 otherwise, so the two opposite links do not
                        ' overlap.
                        n1 = 5.585 * wspy(nc, ijk) - 4 - 8 * (ijk > wla(ijk))
                        m2 = 7.03 * wspx(nc, wla(ijk)) - 20 * (wspx(nc, ijk) > wspx(nc, wla(ijk))) + 20 * (wspx(nc, ijk) < wspx(nc, wla(ijk)))
                        n2 = 5.585 * wspy(nc, wla(ijk)) - 4 - 8 * (ijk > wla(ijk))
                        hline(m1, n1, m2, n2, graph)

                        ' The arrowhead is drawn at m1 and points along the row toward the
                        ' element's own glyph.
                        If wspx(nc, ijk) > wspx(nc, wla(ijk)) Then
                            z0 = -90
                        Else
                            z0 = 90
                        End If
                        m0 = m1 + fnx(12, z0 - 20)
                        n0 = n1 + fny(12, z0 - 20)
                        m9 = m1 + fnx(12, z0 + 20)
                        n9 = n1 + fny(12, z0 + 20)
                        hline(m1, n1, m9, n9, graph)
                        hline(m1, n1, m0, n0, graph)
                    ElseIf ijk = wla(ijk) Then
                        'Elementy ze strzałką zamkniętą na siebie
                        okrag(7.03 * wspx(nc, ijk) - 1.5 * (ijk = 1) + (ijk > 7 And ijk < 11) + 1.5 * (ijk = 6 Or ijk = 11), 5.585 * wspy(nc, ijk), 20, atrament, graph)
                    ElseIf a(ijk) = 2 Then
                        'Łuk dla elementów cyklu
                        If Len(nadcykl(nc)) / 2 = 5 Then
                            licznik = zet0
                            If (wspy(nc, ijk) + wspy(nc, wla(ijk))) / 2 < zet1 Then
                                If odwrót(nc) = "n" Then
                                    licznik1 = zet
                                Else
                                    licznik1 = zet * Math.Sqrt(4 / 3)
                                End If
                            Else
                                If odwrót(nc) = "n" Then
                                    licznik1 = zet * Math.Sqrt(4 / 3)
                                Else
                                    licznik1 = zet
                                End If
                            End If
                        ElseIf Len(nadcykl(nc)) / 2 = 7 Then
                            If ((wspy(nc, ijk) + wspy(nc, wla(ijk))) / 2 >= zet1 And odwrót(nc) = "t") Or ((wspy(nc, ijk) + wspy(nc, wla(ijk))) / 2 <= zet1 And odwrót(nc) = "n") Then
                                licznik = zet0 * Math.Sqrt(9 / 8)
                                licznik1 = zet
                            Else
                                licznik = zet0 * Math.Sqrt(1 + 6 / 64)
                                licznik1 = zet * Math.Sqrt(35 / 27)
                            End If
                        ElseIf Len(nadcykl(nc)) / 2 = 9 Then
                            licznik = zet0
                            If ((wspy(nc, ijk) + wspy(nc, wla(ijk))) / 2 >= zet1 And odwrót(nc) = "t") Or ((wspy(nc, ijk) + wspy(nc, wla(ijk))) / 2 <= zet1 And odwrót(nc) = "n") Then
                                licznik1 = zet
                            Else
                                licznik1 = zet * Math.Sqrt(9 / 8)
                            End If

                        ElseIf Len(nadcykl(nc)) / 2 = 11 Then
                            licznik = zet0
                            If (wspy(nc, ijk) + wspy(nc, wla(ijk))) / 2 >= zet1 Then
                                licznik1 = zet * Math.Sqrt(3 / 4)
                            Else
                                licznik1 = zet * Math.Sqrt(9 / 8)
                            End If
                        End If
                        ' Each endpoint's angle on the ellipse is taken from its offset to the
                        ' centre, with the y/x ratio scaled by licznik/licznik1 so the angle
                        ' refers to the stretched ellipse.
                        y0 = 5.585 * (wspy(nc, ijk) - zet1)
                        x0 = 7.03 * (wspx(nc, ijk) - zeta1)

                        If x0 = 0 Then
                            zet3 = -90 * Math.Sign(y0)
                        Else
                            zet3 = Math.Atan(y0 / x0 * licznik / licznik1) / q
                            ' Atan covers only half a turn, so points with positive x0 get 180
                            ' added (subtracting True). Int then folds the angle into 0 up to 360:
                            ' -30 becomes 330.
                            zet3 = zet3 - 180 * (x0 > 0)
                            zet3 = zet3 - 360 * Int(zet3 / 360)
                        End If
                        y0 = 5.585 * (wspy(nc, wla(ijk)) - zet1)
                        x0 = 7.03 * (wspx(nc, wla(ijk)) - zeta1)
                        If x0 = 0 Then
                            zet4 = -90 * Math.Sign(y0)
                        Else
                            zet4 = Math.Atan(y0 / x0 * licznik / licznik1) / q
                            zet4 = zet4 - 180 * (x0 > 0)
                            zet4 = zet4 - 360 * Int(zet4 / 360)
                        End If

                        ' The sweep runs from zet3 up to zet4, so zet3 is lowered by 360 when it
                        ' is larger; if the span exceeds 360 it is raised by 360.
                        If zet3 > zet4 Then
                            zet3 = zet3 - 360
                        ElseIf zet4 - zet3 > 360 Then
                            zet3 = zet3 + 360
                        End If
                        ' byl is reused here as a first-point flag, so the arrowhead is drawn only
                        ' once per arc.
                        byl = 0

                        ' Steps one unit of angle at a time along the ellipse, tracing the arc as
                        ' short line segments.
                        For a0 = zet3 To zet4
                            xe = 7.03 * zeta1 - licznik * Math.Cos(a0 * q)
                            ye = 5.585 * zet1 - licznik1 * Math.Sin(a0 * q)
                            x3 = Math.Sqrt((7.03 * wspx(nc, ijk) - xe) * (7.03 * wspx(nc, ijk) - xe) + (5.585 * wspy(nc, ijk) - ye) * (5.585 * wspy(nc, ijk) - ye))
                            y3 = Math.Sqrt((7.03 * wspx(nc, wla(ijk)) - xe) * (7.03 * wspx(nc, wla(ijk)) - xe) + (5.585 * wspy(nc, wla(ijk)) - ye) * (5.585 * wspy(nc, wla(ijk)) - ye))
                            ' Points within 20 units of either endpoint glyph are skipped, so the
                            ' arc starts and stops clear of the glyphs.
                            If x3 > 20 And y3 > 20 Then
                                If byl = 0 Then
                                    ' Slope of the ellipse's tangent at xe, worked out from its
                                    ' horizontal offset to the centre, turned into an angle for
                                    ' the arrowhead.
                                    zetk = -licznik1 * (xe - 7.03 * zeta1) / licznik / Math.Sqrt(licznik * licznik - (xe - 7.03 * zeta1) * (xe - 7.03 * zeta1))
                                    zetk = Math.Atan(zetk) / q

                                    x3 = xe
                                    y3 = ye

                                    ' The arrowhead strokes are aimed from the tangent angle;
                                    ' above the centre one formula is used and below it another,
                                    ' with the same choice for both horizontal sides.
                                    If xe - 7.03 * zeta1 <= 0 And ye - 5.585 * zet1 <= 0 Then
                                        m1 = x3 + fnx(12, 90 - zetk - 15)
                                        n1 = y3 + fny(12, 90 - zetk - 15)

                                        m2 = x3 + fnx(12, 90 - zetk + 20)
                                        n2 = y3 + fny(12, 90 - zetk + 20)

                                    ElseIf xe - 7.03 * zeta1 > 0 And ye - 5.585 * zet1 <= 0 Then
                                        m1 = x3 + fnx(12, 90 - zetk - 15)
                                        n1 = y3 + fny(12, 90 - zetk - 15)

                                        m2 = x3 + fnx(12, 90 - zetk + 20)
                                        n2 = y3 + fny(12, 90 - zetk + 20)

                                    ElseIf xe - 7.03 * zeta1 > 0 And ye - 5.585 * zet1 > 0 Then

                                        m1 = x3 + fnx(12, zetk - 90 - 15)
                                        n1 = y3 + fny(12, zetk - 90 - 15)

                                        m2 = x3 + fnx(12, zetk - 90 + 20)
                                        n2 = y3 + fny(12, zetk - 90 + 20)
                                    Else
                                        m1 = x3 + fnx(12, zetk - 90 - 15)
                                        n1 = y3 + fny(12, zetk - 90 - 15)

                                        m2 = x3 + fnx(12, zetk - 90 + 20)
                                        n2 = y3 + fny(12, zetk - 90 + 20)
                                    End If
                                    hline(m1, n1, x3, y3, graph)
                                    hline(m2, n2, x3, y3, graph)
                                    byl = 1
                                End If
                                ' The first kept point draws a tiny circle and starts the
                                ' polyline; each later point is joined to the previous one.
                                If a0 = zet3 Then
                                    okrag(xe, ye, 0.3, atrament, graph)
                                    m1 = xe
                                    n1 = ye
                                Else
                                    hline(m1, n1, xe, ye, graph)
                                    m1 = xe
                                    n1 = ye
                                End If
                            End If
                        Next a0
                    End If
                End If
            Next ijk

        Next nc
    End Sub

End Module
