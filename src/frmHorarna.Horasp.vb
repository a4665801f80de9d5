' Builds a table of horary aspects between up to twelve bodies and draws it onto a given Graphics
' surface, either on screen or for printing. A fresh call clears and refills the shared 12×12 pair
' arrays and counts the bodies ticked on frmHorPlan. It then draws the header grid and runs the
' Badaj* analyses. After that it emits one row per body through horasp1, followed by the matching
' results through WykreślBadania. When more bodies are ticked than fit on a page, n3 records the
' first index left off and n4 becomes 2, so a later hortabelka call jumps straight to that body's
' block. In orient mode on screen the page is laid out as two side-by-side columns of three rows,
' with the current translation mirrored in bmtx and bmty.
Partial Public Class frmHorarna
    Inherits Form

    ''' <summary>
    ''' parametr selects the path: "hortabelka" redraws from arrays and counters already filled by
    ''' an earlier call, while anything else recomputes everything first. Both paths share all
    ''' drawing from l3 on, and the whole method runs between menuNie and menuTak.
    ''' </summary>
    Public Sub horasp(ByVal parametr As String, ByVal graph As Graphics)
        Dim e(110) As Integer

        menuNie()
        ' When printing, parametr is overridden. A pending continuation (n4 = 2) forces a full
        ' recomputation; otherwise n4 is set to 2 and the counters saved by the last screen redraw
        ' are restored through the hortabelka path.
        If drukuj = True Then
            If n4 = 2 Then
                parametr = ""
            Else
                n4 = 2
                parametr = "hortabelka"
            End If
        End If
        If parametr = "hortabelka" Then GoTo l77 Else GoTo l89

l77:    'obliczenia tablicy
        ' A screen redraw snapshots the total body count, the rows on this page and the resume
        ' index into k1, k2 and k3. Printing copies them back so the printed page matches the one
        ' last built, and clears the row counter n2.
        If drukuj = False Then
            k1 = CShort(n1)
            k2 = n
            k3 = CShort(n3)
        Else
            n1 = k1
            n = k2
            n3 = k3

            n2 = 0
        End If
        GoTo l3

l89:    'wpisywanie wartości dla derywacji

        ' Fresh computation: there is no resume index yet, and n4 = 1 marks a first page.
        n3 = 0
        n4 = 1

        Dim k, j1 As Short

        'wpisanie danych do tablic
        For k = 1 To 12
            For j1 = 1 To 12
                ' Every cell of the pair arrays is cleared, including pairs skipped below, so
                ' values from a previous chart cannot leak into this table.
                gr(k, j1) = 0
                horasb(k, j1) = "n"
                horasb1(k, j1) = 0
                horasb2(k, j1) = 0
                horczas1(k, j1) = 0
                horczas2(k, j1) = 0
                horłuk1(k, j1) = 0
                horłuk2(k, j1) = 0
                ' Only distinct pairs are measured. Any pair involving index 6 is skipped unless
                ' wysCer is set, and any pair involving index 12 is skipped unless wysEri is set.
                If j1 <> k And Not ((j1 = 6 Or k = 6) And Not wysCer) And Not ((j1 = 12 Or k = 12) And Not wysEri) Then

                    ' Sign number 1..12 from a longitude in degrees; for example, s = 100 gives
                    ' Int(3.33) + 1 = 4.
                    b(k) = Int(s(k) / 30) + 1
                    b(j1) = Int(s(j1) / 30) + 1

                    ' Distance in whole signs, folded so it never exceeds 6; for example, signs 1
                    ' and 12 give 11, which folds to 1.
                    av(k, j1) = Math.Abs(b(k) - b(j1))
                    If av(k, j1) > 6 Then av(k, j1) = 12 - av(k, j1)

                    ' Separations mix one body's w and s with the other body's w1 and s1, so u(k,
                    ' j1) and u(j1, k) need not be equal.
                    u(k, j1) = Math.Abs(w(k) - w1(j1))
                    t(k, j1) = Math.Abs(s(k) - s1(j1))


                    ' Both separations are folded onto the shorter arc of at most 180°; for
                    ' example, s = 5 and s1 = 355 give 350, which becomes 10.
                    If u(k, j1) > 180 Then u(k, j1) = 360 - u(k, j1)
                    If t(k, j1) > 180 Then t(k, j1) = 360 - t(k, j1)

                    ' dasp is the exact angle implied by the sign distance, and ay is how far the
                    ' real separation t deviates from it. For example, s = 10 and s1 = 100 give
                    ' signs 1 and 4, av = 3, dasp = 90 and t = 90, so ay = 0.
                    dasp = 30 * av(k, j1)
                    ay(k, j1) = (Math.Abs(t(k, j1) - dasp))
                    ' A pair counts only when the deviation is strictly below the sum of both
                    ' bodies' porb values. In that case aspel is called for it and whatever it
                    ' left in gr is copied into grhor; otherwise grhor holds 2.
                    If ay(k, j1) < porb(k) + porb(j1) Then
                        aspel(k, j1)
                        grhor(k, j1) = gr(k, j1)
                    Else
                        grhor(k, j1) = 2
                    End If
                End If
            Next
        Next

        elekt = 0
        schowek()
        kredka(16)
        ' n counts the bodies in the table: 1 for index 2, which has no checkbox and is counted
        ' unconditionally, plus one per ticked box. It therefore ranges from 1 to 12.
        n = 1
        If frmHorPlan.chkSłońce.Checked = True Then n = n + 1
        If frmHorPlan.chkMerkury.Checked = True Then n = n + 1
        If frmHorPlan.chkWenus.Checked = True Then n = n + 1
        If frmHorPlan.chkMars.Checked = True Then n = n + 1
        If frmHorPlan.chkCeres.Checked = True Then n = n + 1
        If frmHorPlan.chkJowisz.Checked = True Then n = n + 1
        If frmHorPlan.chkSaturn.Checked = True Then n = n + 1
        If frmHorPlan.chkUran.Checked = True Then n = n + 1
        If frmHorPlan.chkNeptun.Checked = True Then n = n + 1
        If frmHorPlan.chkPluton.Checked = True Then n = n + 1
        If frmHorPlan.chkEris.Checked = True Then n = n + 1

        n1 = n
        ' The page limit 6 - CShort(Not wysCer And Not wysEri And Not orient) is 7 when all three
        ' flags are False, because CShort(True) is -1, and 6 otherwise. n1 keeps the full count
        ' while n is capped to the rows that fit. For example, 9 bodies with wysCer set give n =
        ' 6.
        If n1 > 6 - CShort(Not wysCer And Not wysEri And Not orient) Then n = 6 - CShort(Not wysCer And Not wysEri And Not orient)

1995:

l3:     'wyłącznik spowrotem do l3

        AktForm = 1

hnagl:  'napis na górze

        ' The title column is 35, moved to 77 in orient screen mode; the same CShort pattern adds
        ' or subtracts a fixed amount per flag throughout.
        hlocate(1, 35 - 42 * CShort(orient And Not drukuj))
        wstawLogo(graph)
        hSize(10)
        hprint("A S P E K T Y   H O R A R N E", graph)
        hprint("", graph)
        ' ok remembers the row after the title, so the ayanamsa line (only when ved is set) and
        ' then the pytanie text are placed relative to it.
        ok = wiersz
        If ved = True Then
            hlocate(ok + 1, 35 - 42 * CShort(orient And Not drukuj))
            wykreslAyanamse(graph)
        End If

        hlocate(ok, 1)
        hSize(9)
        hprint(pytanie, graph)
        hprint("", graph)
        hlocate(wiersz, 1)

        podglowka(graph)

        Dim ipp As Short
        Dim ki As Short
        ' The header grid is drawn once, or twice when orient is on and not printing. The first
        ' pass shifts 15 units left and the second adds 637, reaching the right column at the
        ' cumulative offset 622 that bmtx records. n is forced to 3 in that mode, giving three
        ' rows per column.
        For ipp = 1 To 1 - CShort(orient And Not drukuj)
            If ipp = 1 And orient And Not drukuj Then
                graph.TranslateTransform(-15 * skalaX, 0)
                bmtx = -15
                bmty = 0
                trans = True
                n = 3
            ElseIf ipp = 2 And orient And Not drukuj Then
                graph.TranslateTransform(637 * skalaX, 0)
                bmtx = 622
                bmty = 0
            End If
            n0 = 77
            hline(1, 6 + n0, 640, 6 + n0, graph)
            hline(1, 39 + n0, 640, 39 + n0, graph)

            ' Each vertical line runs to the bottom of row n, where row k ends at 37 + n0 + h*k -
            ' (k - 3). h is 127.4, reduced by 11 for each of wysCer and wysEri that is off. With
            ' both on and n = 3, the bottom is 114 + 382.2 - 0 = 496.2.
            hline(1, 6 + n0, 1, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(53, 6 + n0, 53, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(80, 6 + n0, 80, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(122, 6 + n0, 122, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(162, 6 + n0, 162, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(211, 6 + n0, 211, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(260, 6 + n0, 260, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(309, 6 + n0, 309, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(360, 6 + n0, 360, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(402, 6 + n0, 402, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            ' In orient screen mode this divider stops at 637, and the right border at 640 is not
            ' drawn.
            hline(402, 23 + n0, 640 + 3 * CShort(orient And Not drukuj), 23 + n0, graph)
            hline(472, 23 + n0, 472, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(521, 6 + n0, 521, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            hline(591, 23 + n0, 591, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)

            If Not orient Or drukuj Then hline(640, 6 + n0, 640, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)
            ' One horizontal separator per row, using the same bottom formula as the verticals.
            For ki = 1 To n
                hline(1, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * ki - (ki - 3), 640, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * ki - (ki - 3), graph)
            Next
            hline(1, 6 + n0, 1, 37 + n0 + (127.4 + 11 * CShort(Not wysCer) + 11 * CShort(Not wysEri)) * n - (n - 3), graph)

            ' Each caption is split across text rows 16.4 and 19. barwa1(3) precedes the RECEPCJA
            ' to KOLEKCJA group, barwa1(4) precedes the PROHIBICJA to REFRANACJA group, and
            ' kredka(16) follows them.
            hName("Arial")
            hSize(9)
            hlocate(16.4, 2)
            hprint("aspekt", graph)
            hlocate(19, 1.3)
            hprint("znakowy", graph)
            hlocate(17.5, 8.5)

            hprint("dokł.", graph)
            hlocate(16.4, 12.7)
            hprint("APL  L", graph)
            hlocate(19, 12.7)
            hprint("SEP P", graph)
            hline(84, 22 + n0, 108, 22 + n0, graph)
            hline(112, 22 + n0, 120, 22 + n0, graph)
            hlocate(16.4, 18.7)
            barwa1(3)

            hprint("RECE", graph)
            hlocate(19, 18.7)
            hprint("PCJA", graph)
            hlocate(16.4, 24.4)
            hprint("TRANS", graph)
            hlocate(19, 24.4)
            hprint("LACJA", graph)
            hlocate(16.4, 32.2)
            hprint("KOLE", graph)
            hlocate(19, 32.2)
            hprint("KCJA", graph)
            barwa1(4)

            hlocate(16.4, 38.7)
            hprint("PROHI", graph)
            hlocate(19, 38.7)
            hprint("BICJA", graph)
            hlocate(16.4, 45.7)
            hprint("FRUST", graph)
            hlocate(19, 45.7)
            hprint("RACJA", graph)
            hlocate(16.4, 52.3)
            hprint("REFRA", graph)
            hlocate(19, 52.3)
            hprint("NACJA", graph)
            kredka(16)

            hSize(8)
            hlocate(16.2, 58.8)
            hprint("granica czasu oddział.", graph)
            hlocate(19.3, 61.5)
            hprint("data", graph)
            hlocate(19.3, 69)
            hprint("wg", graph)
            hSize(9.5)
            ' The degree sign and "hor" are placed from the cursor left by the previous hprint
            ' (wiersz, kolumna), nudged slightly left, so they continue the "wg" line.
            hlocate(wiersz, kolumna - 0.4)
            hprint("°", graph)
            hSize(8)
            hlocate(wiersz, kolumna - 0.3)
            hprint("hor", graph)

            hlocate(16.2, 75.7)
            hprint("czas dokładn. aspektu", graph)
            hlocate(19.3, 79)
            hprint("data", graph)
            hlocate(19.3, 86)
            hprint("wg", graph)
            hSize(9.5)
            hlocate(wiersz, kolumna - 0.4)
            hprint("°", graph)
            hSize(8)
            hlocate(wiersz, kolumna - 0.3)
            hprint("hor", graph)

            hline(1, 6 + n0, 640, 6 + n0, graph)
            hline(1, 39 + n0, 640, 39 + n0, graph)

            hName("Astrolog1")
            hSize(7.5)
            hlocate(23, 2.25)

            ' elekt stays at 4 after the header and is only reset after the final schowek call
            ' near the end.
            elekt = 4
        Next


        ij = 0
        ik3 = 0

l121:   'wyłącznik do l121

        ' In orient screen mode, row drawing starts from a fresh transform shifted 10 units left.
        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = -15
            bmty = 0
        End If
        ' On a continuation page n3 holds the first body that did not fit last time. When it
        ' exceeds the page limit, control jumps to that body's block, skipping the analyses and
        ' all earlier rows.
        If n3 > 6 - CShort(Not wysCer And Not wysEri And Not orient) Then

            If n3 = 7 Then
                GoTo l1
            ElseIf n3 = 8 Then
                GoTo l2
            ElseIf n3 = 9 Then
                GoTo l3c
            ElseIf n3 = 10 Then
                GoTo l4c
            ElseIf n3 = 11 Then
                GoTo l5c
            ElseIf n3 = 12 Then
                GoTo l6c
            End If
        End If

        elka = 0

        ' The analyses run in a fixed order and only when no jump was taken. The sign-exit search
        ' comes first, then the applying dates for all 12 indices, then schowek, then the Badaj*
        ' checks, with lw and aw set beforehand.
        SzukajWyjściaZeZnaku()

        For i As Short = 1 To 12
            SzukajDatyAplikacyjnych(i)
        Next


        lw = "r"
        aw = "a"
        schowek()
        BadajAplikacyjność()
        BadajTranslacje()
        BadajKolekcje()
        BadajProhibicjeiFrustracje()
        BadajRefranacje()

        ' horasp1 reads the body from the shared j, and n2 counts the rows already on the page.
        ' Index 2 comes first, then the ticked bodies in index order.
        j = 2

        horasp1(graph)
        n2 = 1

        If frmHorPlan.chkSłońce.Checked = True Then
            j = 1
            horasp1(graph)
            n2 = n2 + 1

        End If
        If frmHorPlan.chkMerkury.Checked = True Then
            j = 3
            horasp1(graph)
            n2 = n2 + 1

        End If
        ' After three rows in orient screen mode, the origin moves to the right column. x moves by
        ' 637, and y moves back up by 379, less 33 for each of wysCer and wysEri that is off. That
        ' is about three row heights (3 × 127.4 = 382.2), so the fourth row starts at the top.
        If n2 = 3 And orient And Not drukuj Then

            graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
            bmtx = 622
            bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
        End If

        If frmHorPlan.chkWenus.Checked = True Then
            j = 4
            horasp1(graph)
            n2 = n2 + 1
        End If


        If frmHorPlan.chkMars.Checked = True Then
            j = 5
            horasp1(graph)
            n2 = n2 + 1

        End If
        If frmHorPlan.chkCeres.Checked = True Then
            j = 6
            horasp1(graph)
            n2 = n2 + 1
        End If
l1:
        ' From index 7 on, each block checks the page limit first. If there is room, it shifts
        ' columns when three rows are done and no shift has happened yet (bmtx <> 622), then draws
        ' the row if the box is ticked. If there is no room, n3 takes this index only while it is
        ' still 0, so it keeps the first body left off.
        If n2 < 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then

                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
            End If
            If frmHorPlan.chkJowisz.Checked = True Then

                j = 7
                horasp1(graph)
                n2 = n2 + 1
                If n4 > 1 Then
                End If
            End If
        Else
            If n3 = 0 Then n3 = 7
        End If
' Labels l2 to l6c repeat the same pattern for indices 8 to 12 and are the jump targets when n3 is
' 8 to 12.
l2:
        If n2 < 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then

                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
            End If
            If frmHorPlan.chkSaturn.Checked = True Then
                j = 8
                horasp1(graph)
                n2 = n2 + 1
                If n4 > 1 Then
                End If
            End If
        Else

            If n3 = 0 Then n3 = 8
        End If
l3c:
        If n2 < 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then
                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
            End If
            If frmHorPlan.chkUran.Checked = True Then
                j = 9
                horasp1(graph)
                n2 = n2 + 1
                If n4 > 1 Then
                End If
            End If
        Else
            If n3 = 0 Then n3 = 9
        End If

l4c:
        If n2 < 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then
                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
            End If
            If frmHorPlan.chkNeptun.Checked = True Then
                j = 10
                horasp1(graph)
                n2 = n2 + 1
                If n4 > 1 Then
                End If

            End If
        Else
            If n3 = 0 Then n3 = 10
        End If

l5c:
        If n2 < 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then
                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
            End If
            If frmHorPlan.chkPluton.Checked = True Then
                j = 11
                horasp1(graph)
                n2 = n2 + 1
                If n4 > 1 Then
                End If

            End If
        Else
            If n3 = 0 Then n3 = 11
        End If
l6c:

        If n2 < 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then
                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
            End If
            If frmHorPlan.chkEris.Checked = True Then
                j = 12
                horasp1(graph)
                n2 = n2 + 1
            End If
        Else
            If n3 = 0 Then n3 = 12
        End If

        ' The second pass prints results for the same bodies, so the transform is reset and n2
        ' counts again from 0.
        If orient And Not drukuj Then
            graph.ResetTransform()
            graph.TranslateTransform(-10 * skalaX, 0)
            bmtx = -15
            bmty = 0
        End If

        AktForm = 1
        kredka(16)
        hSize(7.5)
        hlocate(23, 2.25)


        n2 = 0

        ' Index 2 gets its results only on a first page (n4 = 1); a continuation page starts
        ' directly at n3.
        If n4 = 1 Then ' by rysowało bez problemu

            j = 2
            WykreślBadania(j, graph)
            n2 = n2 + 1
        End If


        Dim j9 As Short
        For j9 = 1 To 12
            ' On a first page, every ticked body is listed in index order. On a continuation page,
            ' only ticked bodies with an index of n3 or higher are listed, with one ElseIf per
            ' possible n3.
            If n4 = 1 And ((j9 = 1 And frmHorPlan.chkSłońce.Checked = True) Or (j9 = 3 And frmHorPlan.chkMerkury.Checked = True) Or (j9 = 4 And frmHorPlan.chkWenus.Checked = True) Or (j9 = 5 And frmHorPlan.chkMars.Checked = True) Or (j9 = 6 And frmHorPlan.chkCeres.Checked = True) Or (j9 = 7 And frmHorPlan.chkJowisz.Checked = True) Or (j9 = 8 And frmHorPlan.chkSaturn.Checked = True) Or (j9 = 9 And frmHorPlan.chkUran.Checked = True) Or (j9 = 10 And frmHorPlan.chkNeptun.Checked = True) Or (j9 = 11 And frmHorPlan.chkPluton.Checked = True) Or (j9 = 12 And frmHorPlan.chkEris.Checked = True)) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            ElseIf n4 = 2 And n3 = 7 And ((j9 = 7 And frmHorPlan.chkJowisz.Checked = True) Or (j9 = 8 And frmHorPlan.chkSaturn.Checked = True) Or (j9 = 9 And frmHorPlan.chkUran.Checked = True) Or (j9 = 10 And frmHorPlan.chkNeptun.Checked = True) Or (j9 = 11 And frmHorPlan.chkPluton.Checked = True) Or (j9 = 12 And frmHorPlan.chkEris.Checked = True)) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            ElseIf n4 = 2 And n3 = 8 And
                ((j9 = 8 And frmHorPlan.chkSaturn.Checked = True) Or
                (j9 = 9 And frmHorPlan.chkUran.Checked = True) Or
                (j9 = 10 And frmHorPlan.chkNeptun.Checked = True) Or
                (j9 = 11 And frmHorPlan.chkPluton.Checked = True) Or
                (j9 = 12 And frmHorPlan.chkEris.Checked = True)) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            ElseIf n4 = 2 And n3 = 9 And
                ((j9 = 9 And frmHorPlan.chkUran.Checked = True) Or
                (j9 = 10 And frmHorPlan.chkNeptun.Checked = True) Or
                (j9 = 11 And frmHorPlan.chkPluton.Checked = True) Or
                (j9 = 12 And frmHorPlan.chkEris.Checked = True)) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            ElseIf n4 = 2 And n3 = 10 And
                ((j9 = 10 And frmHorPlan.chkNeptun.Checked = True) Or
                (j9 = 11 And frmHorPlan.chkPluton.Checked = True) Or
                (j9 = 12 And frmHorPlan.chkEris.Checked = True)) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            ElseIf n4 = 2 And n3 = 11 And
                ((j9 = 11 And frmHorPlan.chkPluton.Checked = True) Or
                (j9 = 12 And frmHorPlan.chkEris.Checked = True)) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            ElseIf n4 = 2 And n3 = 12 And
                (j9 = 12 And frmHorPlan.chkEris.Checked = True) Then
                WykreślBadania(j9, graph)
                n2 = n2 + 1
            End If


            ' In orient screen mode, after the third result both legend lines are printed under
            ' the left column, their row is kept in ow, and the origin moves to the right column
            ' as during row drawing. Otherwise the loop stops once the page limit is reached.
            If n2 = 3 And orient And Not drukuj And bmtx <> 622 Then

                hlocate(wiersz, 2)
                ow = wiersz
                hName("Arial")
                hprint("Czas (dwa warianty): g/d - godziny/dni, d/t - dni/tygodnie, t/m - tygodnie/miesiące, m/l - miesiące/lata, ?/? - czas nieokreślony", graph)
                hlocate(ow + 2, 2)
                hprint("Aspekty: APL L - aplikacyjny lewy, APL P - aplikacyjnt prawy, S/A - separacyjny, a następnie aplikacyjny, A/S -aplikacyjny, a następnie separacyjny, SEP - separacyjny", graph)
                hlocate(ow, 1)
                graph.TranslateTransform(637 * skalaX, (-379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)) * skalaY)
                bmtx = 622
                bmty = -379 - 33 * CShort(Not wysCer) - 33 * CShort(Not wysEri)
                trans = True
            ElseIf n2 = 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
                Exit For
            End If

        Next
        ' If not every body fitted, n becomes the number still to show, n4 = 2 marks the pending
        ' continuation, and the menu offers Kontynuacja while hiding the other entries. For
        ' example, n1 = 9 with a limit of 6 gives n = 3.
        If n1 > 6 - CShort(Not wysCer And Not wysEri And Not orient) Then
            n = n1 - 6 + CShort(Not wysCer And Not wysEri And Not orient)
            n2 = 0
            ' aw takes a continuation value here (ea or a) or a final value below (e or h), chosen
            ' by whether derel is positive.
            If derel > 0 Then
                aw = "ea"
            Else
                aw = "a"
            End If
            n4 = 2
            frmAstrolog.mnuKontynuacja.Visible = True
            frmAstrolog.mnuDerywacja.Visible = False
            frmAstrolog.mnuWyborAspektow.Visible = False
            frmAstrolog.mnuAspekty.Visible = False

        Else
            frmAstrolog.mnuKontynuacja.Visible = False
            If derel > 0 Then
                aw = "e"
            Else
                aw = "h"
            End If
            ' Everything fitted, so n4 = 0 leaves no continuation pending.
            n4 = 0
        End If

        frmAstrolog.mnuHoroskop.Visible = True


        ' os keeps the legend row of a page that continues, and a hortabelka redraw reuses it as
        ' ow, so the copy text below lands on the same row.
        If orient And Not drukuj Then
            If n4 = 2 Then
                os = ow
            ElseIf parametr = "hortabelka" Then
                ow = os
            End If
        End If

        hlocate(ow, 2)
        hName("Arial")
        hSize(6.5)
        hprint(copy, graph)


        ' Outside orient screen mode, the legend goes three rows below the copy text instead of
        ' under the left column.
        If Not orient Or drukuj Then
            hlocate(wiersz + 3, 1)
            hprint("Aspekty: APL L - aplikacyjny lewy, APL P - aplikacyjnt prawy, S/A - separacyjny, a następnie aplikacyjny, A/S -aplikacyjny, a następnie separacyjny, SEP - separacyjny", graph)
            hprint("", graph)
            hprint("Czas (dwa warianty): g/d - godziny/dni, d/t - dni/tygodnie, t/m - tygodnie/miesiące, m/l - miesiące/lata, ?/? - czas nieokreślony", graph)
        End If

875:
        ' n1 is cleared once the continuation decision above has used it.
        n1 = 0

        ' schowek runs once with elekt = 4, after which elekt returns to 0, the value a fresh
        ' computation starts with.
        elekt = 4

        schowek()

        elekt = 0

        ' Orient screen mode leaves no translation behind: the transform, bmtx, bmty and trans
        ' return to neutral values before the footer.
        If orient And Not drukuj Then
            graph.ResetTransform()
            bmtx = 0
            bmty = 0
            trans = False
        End If


        ' tabele = 1 is set before stopka draws the footer, and menuTak pairs with the menuNie
        ' call made on entry.
        tabele = 1

        stopka(graph)


        menuTak()
        Exit Sub
    End Sub
End Class
