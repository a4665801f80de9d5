' Draws two midpoint views onto a supplied Graphics surface and corrects one stored position with
' a digit table. midpunktyHarm builds a grid of body pairs and a harmonic axis from module-level
' arrays and flags, and flips kontharm between "n" and "t" so that a second call draws the swapped
' variant. midpunktyRad computes all 136 pair midpoints of 17 bodies, then prints them in
' ascending order in four columns. monomoiria rewrites s(13) and da(13) in place. All three share
' module state, so the values they read must be set before the call.
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Reflection
Imports System.Type

Partial Module Proced

    ''' <summary>
    ''' Fills a triangular grid with every body that lies within orb of a pair's harmonic midpoint,
    ''' then draws a harmonic axis with body marks below it. It ends by deciding whether a "Zamiana"
    ''' rerun is offered.
    ''' </summary>
    Sub midpunktyHarm(ByVal graph As System.Drawing.Graphics)
        Dim i4%, j4%, k%, k2%, k3%, l3%, l4%, i3%, n3%, k4%, La#, Lb#, Lp#
        Dim y#(18)

        For k = 1 To 18
            ' Chooses the source for the grid headers. Values of 1000 or more are treated as
            ' absent here and throughout.
            If kontharm = "t" And horoskop <> "harmonpor" Then y(k) = s2(k) Else y(k) = s1(k)
        Next

        orb = orb1 + orb2 / 60

        hName("Astrolog1")

        j4 = 0
        For k = 1 To 18
            If y(k) < 1000 Then
                j4 = j4 + 1
                hlocate(91, 6.4 + (j4 - 1) * 41 / 7) : barwa2(k) : hprint(Mid(pla, k, 1), graph)
                hlocate(90.9 + 3.03 * j4, 1.8) : barwa2(k) : hprint(Mid(pla, k, 1), graph)
            End If
            ' Caps the grid at 15 bodies; the jump skips any remaining ones.
            If j4 = 15 Then GoTo 75
        Next

75:     hName("Astrolog1")
        hSize(7.25!)

        'linie pionowo-poziome
        hline(1, 493, 23 + 41 * j4, 493, graph)
        ' The frame size follows the header count: 41 units per column plus 23, and 16.65 per row.
        hline(1, 493 + 16.65 * (j4 + 1), 23 + 41 * j4, 493 + 16.65 * (j4 + 1), graph)
        hline(1, 493, 1, 493 + 16.65 * (j4 + 1), graph)
        hline(23 + 41 * j4, 493, 23 + 41 * j4, 493 + 16.65 * (j4 + 1), graph)

        '--------------- math --------------------

        k4 = 0 : n3 = 0
        For k3 = 1 To 18
            If y(k3) < 1000 Then
                k4 = k4 + 1
                l4 = k4 - 1
                ' Starts at k3, so only the upper triangle and the diagonal are computed; pass
                ' i3=2 mirrors each result into the lower triangle.
                For l3 = k3 To 18
                    If y(l3) < 1000 Then
                        l4 = l4 + 1
                        For i3 = 1 To 2
                            j4 = 0 : La = (y(k3) + y(l3)) / 2
                            ' Lb is the opposite point, half a harmonic period away, reduced into
                            ' one period. For har=4 and La=100: Lb=145, Int(145*4/360)=1, so
                            ' Lb=55.
                            Lb = La + 360 / har / 2
                            Lb = Lb - 360 / har * Int(Lb * har / 360)
                            For k = 1 To 18
                                ' In the plain "harmon" case, skips the body that forms a pair
                                ' with itself.
                                If Not (k3 = l3 And k3 = k And horoskop = "harmon") Then

                                    If kontharm = "n" And (horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr") Or horoskop = "harmonpor" Then
                                        Lp = s2(k)
                                    Else
                                        Lp = s1(k)
                                    End If

                                    ' VB's And binds tighter than Or, so each term is either
                                    ' "within orb" or "within orb of the period edge", tested
                                    ' against both La and Lb.
                                    If Lp < 1000 And (Abs(Lp - La) <= orb Or Abs(Lp - La) >= (360 / har) - orb And Abs(Lp - La) <= 360 / har _
                                            Or Abs(Lp - Lb) <= orb Or Abs(Lp - Lb) >= (360 / har) - orb And Abs(Lp - Lb) <= 360 / har) Then
                                        j4 = j4 + 1
                                        a(j4) = CShort(k4) : b(j4) = CShort(l4) : c(j4) = CShort(k)
                                    End If
                                End If
                            Next
                            For k2 = 1 To j4
                                If i3 = 1 Then
                                    ' Every entry for one pair shares the same k4 and l4, so a(j4)
                                    ' gives the cell. The -0.9*j4 term centres the stack of k2
                                    ' entries vertically.
                                    hlocate(91.3 + a(j4) * 3.03, 6.4 + (b(j4) - 1) * 41 / 7 - 0.9 * j4 + 1.5 * k2 - 0.1 * (4 - j4))
                                Else
                                    hlocate(91.3 + b(j4) * 3.03, 6.4 + (a(j4) - 1) * 41 / 7 - 0.9 * j4 + 1.5 * k2 - 0.1 * (4 - j4))
                                End If
                                barwa2(c(k2)) : hprint(Mid(pla, c(k2), 1), graph) : n3 = n3 + 1
                            Next
                        Next
                    End If

                    ' Stops columns at 15, matching the header cap.
                    If l4 = 15 Then Exit For
                Next
            End If
            If k4 = 15 Then GoTo 80
        Next

80:
        ' Both i3 passes find the same j4 matches, so n3 is always even and the halving is exact.
        n3 = n3 / 2
        ' Comparisons yield -1 when true, so the column is 32 for "harmon", 14 for "harmontra" and
        ' 8 for the "dyr" modes.
        hlocate(87, 32 + 18 * (horoskop <> "harmon") + 6 * (Mid(horoskop, 7, 3) = "dyr"))
        kredka(16) : hName("Arial") : hSize(9.5!)
        If horoskop = "harmon" Then
            hprint("PLANETY (" & Str(n3) & " )  W  MIDPUNKTACH", graph)
        Else
            If horoskop = "harmontra" Then
                If kontharm = "n" Then hprint("TRANZYTUJĄCE  PLANETY (" & Str(n3) & " )  W  MIDPUNKTACH  NATALNYCH", graph) _
         Else hprint(" PLANETY  NATALNE (" & Str(n3) & " )  W  MIDPUNKTACH  TRANZYTOWYCH", graph)
            Else
                If horoskop = "harmondyrpry" Then
                    If kontharm = "n" Then hprint(" DYREKCYJNE PLANETY PRYMARNE (" & Str(n3) & " ) W MIDPUNKTACH NATALNYCH ", graph) _
                    Else hprint("PLANETY NATALNE (" & Str(n3) & " ) W MIDPUNKTACH DYREKCYJNYCH PRYMARNYCH", graph)
                Else
                    If horoskop = "harmondyrsol" Then
                        If kontharm = "n" Then hprint("DYREKCYJNE PLANETY ŁUKU SOLARNEGO (" & Str(n3) & " ) W MIDPUNKTACH NATALNYCH", graph) _
                        Else hprint("PLANETY NATALNE (" & Str(n3) & " ) W MIDPUNKTACH DYREKCYJNYCH ŁUKU SOLARNEGO", graph)
                    Else
                        hprint("  PLANETY  OSOBY  B (" & Str(n3) & " )  W  MIDPUNKTACH  NATALNYCH  OSOBY  A", graph)
                    End If
                End If
            End If
        End If

        ' Prints orb1 and then orb2 raised beside it, matching orb = orb1 + orb2/60.
        hprint("  -  orb " & Trim(orb1.ToString), graph)
        hlocate(wiersz - 0.3, kolumna - 0.5) : hprint("°", graph)
        hlocate(wiersz + 0.3, kolumna - 0.5) : hprint(Trim(orb2.ToString), graph)
        hlocate(wiersz - 0.3, kolumna - 0.5) : hName("Astrolog1") : hSize(8) : hprint("@", graph)
        hName("Arial") : hlocate(wiersz + 0.3, kolumna) : hSize(9.5!)

        hgruba(0)
        ' Draws inner grid lines only up to k4, the number of rows actually filled.
        For k = 0 To k4
            hline(1, 493 + 16.65 * k, 23 + 41 * k4, 493 + 16.65 * k, graph)
            hline(23 + 41 * k, 493, 23 + 41 * k, 493 + 16.65 * (k4 + 1), graph)
        Next

        hlocate(143, 13)

        If horoskop = "harmon" Then
            hprint("  DIAGRAM  NATALNYCH  HARMONICZNYCH  POŁOŻEŃ  PLANET  NA  OSI", graph)
        ElseIf horoskop = "harmontra" And kontharm = "n" Then
            hprint("DIAGRAM  TRANZYTOWYCH  HARMONICZNYCH  POŁOŻEŃ  PLANET  NA  OSI", graph)
        ElseIf Left(horoskop, 9) = "harmondyr" And kontharm = "n" Then
            hprint("DIAGRAM  DYREKCYJNYCH  HARMONICZNYCH  POŁOŻEŃ  PLANET  NA  OSI", graph)
        ElseIf (horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr") And kontharm = "t" Then
            hprint("DIAGRAM  NATALNYCH  HARMONICZNYCH  POŁOŻEŃ  PLANET  NA  OSI", graph)
        Else
            hprint(" DIAGRAM  NATALNYCH  HARMONICZNYCH  POŁOŻEŃ  PLANET  OSOBY  A", graph)
        End If

        'oś zodiakalna

        hline(1, 817, 640, 817, graph)
        ' l3 is the label step. Each true test counts -1, so har=2 gives 6, har=3 gives 4, har=5
        ' or 8 gives 3, har=7 gives 2, and har≥11 gives 1.
        l3 = 1 - (har < 11) - (har < 6 Or har = 8) - (har = 3) - 3 * (har = 2)
        ' j4 is the tick count: har=8 gives 15, har=5 gives 24, har=16 gives 23 and har=18 gives
        ' 20. Labels then run from 0 to j4*l3, for example 0 to 45 for har=8.
        j4 = 30 + 6 * (har = 5 Or har = 15) + 4 * (har = 7 Or har = 14) + 15 * (har = 8) + _
             10 * (har = 9) + 12 * (har = 10) - 3 * (har = 11) + 2 * (har = 13) + _
             (har - 9) * (har > 15 And har < 18 Or har > 20) + (har - 8) * (har > 17 And har < 21)
        ' La=30/j4 makes the last tick land at x = 4 + 21*j4*l3*La/l3 = 634 for every har.
        La = 30 / j4

        k3 = 0

        For i4 = 0 To j4 * l3 Step l3
            ' k3 alternates 1,0,1… so for har<4 only every other tick gets a label.
            k3 = 1 - k3
            hName("Arial")
            hline(4 + 21 * i4 * La / l3, 815, 4 + 21 * i4 * La / l3, 820, graph)
            If (i4 > 0 And har < 4 And k3 = 1 Or har > 3) Then
                hlocate(147, 2.8 - Len(Trim(Str(i4))) + 3 * (i4) * La / l3) : hSize(7.5!)
                hprint(Trim(Str(i4)), graph) : hSize(9.5!)
                hlocate(wiersz - 0.3, kolumna) : hprint("°", graph)
                hlocate(wiersz + 0.3, kolumna) : k1 = k1 + 1
            ElseIf i4 = 0 Then
                hlocate(147, 1.5) : hSize(7.5!) : hprint("0", graph) : hSize(9.5!)
                hlocate(wiersz - 0.3, kolumna) : hprint("°", graph) : hlocate(wiersz + 0.3, kolumna) : k1 = 0
            End If
        Next

        hName("Astrolog1") : hSize(8.5!) : ow = 149.5 'prymarne
        For k2 = 1 To 18

            b(k2) = 0

            ' Marks are taken from sA in every "harmonpor" or "harmon" case, and in transit or
            ' direction modes when kontharm is "t"; otherwise they come from sB.
            If (kontharm = "t" And (horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr") Or horoskop = "harmonpor" _
            Or horoskop = "harmon") Then

                y(k2) = sA(k2)

            Else
                y(k2) = sB(k2)

            End If

            If y(k2) < 1000 Then

49:             For k = 1 To k2 - 1

                    If y(k) < 1000 Then
                        ' Raises the mark one level when an earlier body on the same level lies
                        ' closer than l3*j4/45 degrees, which is 4 for har=2. The jump restarts
                        ' the scan so the new level is checked again.
                        If b(k) = b(k2) And Math.Abs(y(k) - y(k2)) < l3 * j4 / 45 Then
                            b(k2) = b(k2) + 1
                            GoTo 49
                        End If
                    End If

                Next

                ' The colour is 14 for k2 of 1 or 2, 12 for 13, 13 for 14, 15 above 14, and 11
                ' otherwise.
                kredka(11 - 3 * (k2 < 3) - (k2 = 13) - 2 * (k2 = 14) - 4 * (k2 > 14))

                hline(4 + 21 * y(k2) * La / l3, 817, 4 + 21 * y(k2) * La / l3, 820, graph)
                hlocate(ow + 1 + 2 * b(k2), 1 + (3 * y(k2)) * La / l3 - 0.5)
                hprint(Mid(pla, k2, 1), graph)

            End If
        Next

        ' The first pass of a non-"harmon" mode shows "Zamiana" and sets kontharm to "t". The next
        ' call then draws with the other position sets.
        If kontharm = "n" And horoskop <> "harmon" Then
            frmAstrolog.mnuKontynuacja.Visible = True : frmAstrolog.mnuKontynuacja.Text = "Zamiana"
            kontharm = "t" : odkryj = "midpunktyharm"
        Else
            frmAstrolog.mnuKontynuacja.Visible = False
            If kontharm = "t" Then
                ' After the swapped "harmonpor" pass, sA and sB and the person strings are
                ' exchanged before kontharm returns to "n".
                If horoskop = "harmonpor" Then
                    For k = 1 To 18
                        swap(sA(k), sB(k))
                    Next
                    swapString(osobaA1, osobaB1) : swapString(osobaA2, osobaB2) : swapString(osobaA3, osobaB3)
                End If
            End If

            kontharm = "n" : odkryj = ""

        End If

        kredka(16) : hline(128 * k, 22, 128 * k, 877, graph) : hSize(6.5!) : hlocate(167, 1) : hName("Arial") : hprint(copy, graph)

    End Sub

    ''' <summary>
    ''' Lists all radix pair midpoints sorted by longitude in four columns. The translate transform
    ''' set at the start is undone at the end.
    ''' </summary>
    Sub midpunktyRad(ByVal graph As System.Drawing.Graphics)

        Dim n1#(136)
        Dim k2, k3, k4, k5 As Short

        AktForm = 1

        If lupka And sortuj Then
            graph.TranslateTransform(63, 0)
            bmtx = 68 : bmty = 0 : trans = True
        ElseIf sortuj Then
            graph.TranslateTransform(-34, 0)
            bmtx = 34 : bmty = 0 : trans = True
        End If

        hName("Arial") : hSize(9) : hlocate(wiersz, 1) : osobaA(graph)
        tabele = 1 : stopka(graph)

        hlocate(1, 32)
        wstawLogo(graph)
        hSize(10)
        hprint("M I D P U N K T Y   R A D I X O W E", graph)

        hlocate(4, 30 - Lupka)
        hprint("S O R T O W A N E   Z O D I A K A L N I E", graph)

        If Lupka Then formTypOld = 0

        hSize(9) : If ved Then wykreslAyanamse(graph)

        hline(2, 55, 638, 55, graph)
        hline(2, 72, 638, 72, graph)

        For k3 = 0 To 3
            hlocate(11.2, 2.5 + 22.75 * k3) : hprint("lp.", graph)
            hlocate(11.2, 6.5 + 22.75 * k3) : hprint("midpkt.", graph)
            hlocate(11.2, 14.75 + 22.75 * k3) : hprint("położenie", graph)
            hline(2 + 159 * k3, 55, 2 + 159 * k3, 72, graph)
            hline(32 + 159 * k3, 55, 32 + 159 * k3, 72, graph)
            hline(88 + 159 * k3, 55, 88 + 159 * k3, 72, graph)
        Next

        hline(638, 55, 638, 72, graph) : hSize(9) : k = 0 : ik = 0

        For k5 = 1 To 17

            For k2 = k5 + 1 To 17

                k = k + 1

                ' Pairs involving bodies switched off by the wys flags, bodies 6, 11, 12 or 17
                ' when yyA is outside -1 to 2499, or bodies 13 and 14 when bezdomA is "t" are
                ' marked 1000 and never printed.
                If Not ((k5 = 6 Or k2 = 6) And Not wysCer Or (k5 = 12 Or k2 = 12) And Not wysEri Or (k5 = 16 Or k2 = 16) And Not wysCzK _
                   Or (k5 = 17 Or k2 = 17) And Not wysChi Or (k5 = 6 Or k5 = 11 Or k5 = 12 Or k5 = 17 Or k2 = 6 Or k2 = 11 Or k2 = 12 _
                   Or k2 = 17) And (yyA < -1 Or yyA >= 2500) Or (bezdomA = "t" And (k5 = 13 Or k2 = 13 Or k5 = 14 Or k2 = 14))) Then

                    ' Averages the two bodies and reduces the result to [0,360).
                    n1(k) = (sA(k5) + sA(k2)) / 2
                    n1(k) = n1(k) - 360 * Int(n1(k) / 360)
                    ' Takes the nearer midpoint. For 350 and 10 the average is 180, but the gap is
                    ' 340, so the result becomes 0.
                    If Math.Abs(sA(k5) - sA(k2)) > 180 Then n1(k) = n1(k) + 180 - 360 * Int((n1(k) + 180) / 360)
                    ik = ik + 1

                Else

                    n1(k) = 1000

                End If

                ' Body indices are stored for every pair index k, including excluded ones, so k
                ' alone identifies a pair later.
                av(0, k) = CByte(k5) : ay(0, k) = CByte(k2)

            Next

        Next

        ' l2 is rows per column, the ceiling of ik/4: for ik=133 it is Int(34.0)=34, and for
        ' ik=132 it is 33.
        l = 0 : l1 = 0 : l2 = CShort(Int(ik / 4 + 0.75)) : ow = 12.4
        hlocate(ow, 1)

        For k3 = 1 To ik

            min = 1000

            For k4 = 1 To 136
                If n1(k4) < min Then min = CSng(n1(k4)) : k = k4
            Next

            zet = n1(k) : gwiazdyEklipt(2)

            hSize(9) : hName("Arial") : ow = ow + 2.2
            hlocate(ow, 1.7 + 22.75 * l - 0.65 * (k3 < 10) + 0.25 * (k3 >= 100)) : kredka(16)

            hprint(Right(Str(k3), 3), graph) : hName("Astrolog1") : hlocate(ow, 7.7 + 22.75 * l)
            barwa2(av(0, k)) : hprint(Mid(pla, av(0, k), 1), graph)
            barwa2(ay(0, k)) : hprint(Mid(pla, ay(0, k), 1), graph)

            hlocate(ow, 14.7 + 22.75 * l) : hName("Arial") : kredka(16)
            ' Takes the two-character field of ng at position x1.
            hprint(Mid(ng, CByte(x1 * 2 + 1), 2), graph) : hSize(10) : hlocate(ow - 0.2, 16.7 + 22.75 * l)

            hprint("°", graph) : hName("Arial") : hSize(9) : hlocate(ow, 17.7 + 22.75 * l)
            hprint(Mid(ng, CByte(y1 * 2 + 1), 2), graph) : hName("Astrolog1") : hlocate(ow, 19.7 + 22.75 * l) : hprint("@", graph)
            hlocate(ow + 0.2, 21.1 + 22.75 * l) : kredka(1) : hprint(Mid(zzod, CByte(z0), 1), graph) : kredka(16)
            n1(CInt(k)) = 1000 : l1 = l1 + 1
            If l = 0 Then
                For k4 = 0 To 3
                    ' Column rules are drawn only while filling the first column, but for all
                    ' four. On the last row the true test adds 5 so they meet the bottom line.
                    hline(2 + 159 * k4, 5.5 * (ow - 2), 2 + 159 * k4, 5.5 * (ow + 1) - 5 * (l1 = l2), graph)
                    hline(32 + 159 * k4, 5.5 * (ow - 2), 32 + 159 * k4, 5.5 * (ow + 1) - 5 * (l1 = l2), graph)
                    hline(88 + 159 * k4, 5.5 * (ow - 2), 88 + 159 * k4, 5.5 * (ow + 1) - 5 * (l1 = l2), graph)
                Next
                hline(638, 5.5 * (ow - 2), 638, 5.5 * (ow + 1) - 5 * (l1 = l2), graph)
                If l1 = l2 Then
                    hline(2, 5.5 * (ow + 1) + 5, 638, 5.5 * (ow + 1) + 5, graph)
                End If
            End If

            ' After l2 rows, output moves to the next column and returns to the top.
            If l1 = l2 Then l1 = 0 : l = l + 1 : ow = 12.4

        Next

        hSize(6.5) : hName("Arial")
        hlocate(16 + 2.2 * l2, 1) : hprint(copy, graph)

        frmAstrolog.mnuMidpunktySort.Visible = True : frmAstrolog.mnuNowy.Visible = True

        If orient Then orientacja = "H"

        graph.ResetTransform() : bmtx = 0 : bmty = 0 : trans = False

    End Sub

    ''' <summary>
    ''' Replaces s(13) with the centre of a nearby degree chosen by matching digits from one of two
    ''' 120-character tables.
    ''' </summary>
    Public Sub monomoiria()
        'korekta do horoskopu z znanym czasem zdarzenia
        Dim j1, j2 As Byte, j3, j4 As Short, k1 As Short = -4
        Dim moiriaRQ As String = "174283517428351742835174283517428351742835174283517428351742834517283451728345172834517283451728345172834517283451728345"
        Dim moiriaBV As String = "712438571243857124385712438571243857124385712438571243857124385471238547123854712385471238547123854712385471238547123854"

        ' The table is chosen by whether s(1)-s(13), reduced to [0,360), lies strictly between 0
        ' and 180.
        If s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360) > 0 And s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360) < 180 Then
            ' The degree index is Int(s+1) Mod 120, with 0 mapped to 120, so it stays within
            ' 1..120.
            j1 = CByte(Int(s(1) + 1) Mod 120) : j1 = j1 - 120 * (j1 = 0) : j1 = Mid(moiriaBV, j1, 1)
            j2 = CByte(Int(s(13) + 1) Mod 120) : j2 = j2 - 120 * (j2 = 0)
            For j3 = j2 - 4 To j2 + 4
                ' Scans j2-4 to j2+4 with wraparound. k1 starts at -4 and rises on each miss, so
                ' it ends as the offset of the first match, or 5 if none match.
                j4 = j3 - 120 * (j3 <= 0) + 120 * (j3 > 120) : If CDbl(Mid(moiriaBV, j4, 1)) = j1 Then Exit For
                k1 = k1 + 1
            Next
        Else
            j1 = CByte(Int(s(1) + 1) Mod 120) : j1 = j1 - 120 * (j1 = 0) : j1 = Mid(moiriaRQ, j1, 1)
            j2 = CByte(Int(s(13) + 1) Mod 120) : j2 = j2 - 120 * (j2 = 0)
            For j3 = j2 - 4 To j2 + 4
                j4 = j3 - 120 * (j3 <= 0) + 120 * (j3 > 120) : If CDbl(Mid(moiriaRQ, j4, 1)) = j1 Then Exit For
                k1 = k1 + 1
            Next
        End If

        ' Adds k1 to the whole degree and subtracts 0.5 to place it mid-degree: 47.3 with k1=0
        ' gives 47.5. The result is then wrapped into [0,360).
        s(13) = Int(s(13) + 1) + k1 - 0.5 : s(13) = s(13) - 360 * Int(s(13) / 360)
        ' Stores which 30-degree band the result falls in, 1 to 12. For 47.5 that is 2.
        da(13) = CShort(Int(s(13) / 30) + 1)
        kome1 = "horoskop zrektyfikowany" : wyraz2 = "monomoiria"

    End Sub

End Module
