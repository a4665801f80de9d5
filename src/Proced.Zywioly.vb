' Draws a distribution table and chart rings onto a supplied Graphics through the module's h*
' helpers, which read shared state such as barwa, atrament, grubosc, pisak and the font set by
' hName and hSize. zywioly sorts up to 13 points into a grid of three groups by four bands using
' ja and jy. It sizes each group from its fullest cell and prints glyphs, labels and rules, then
' refills ja and jy from fi so that the second pass, titled " domy", works from fi. hDrawArc and
' hDrawTer paint thick rings as stacks of thin arcs around m0 + 7, n0 + 11. hDraw and hgruba
' rebuild the shared pen from barwa, so barwa must be set before calling them.
Partial Module Proced
    ''' <summary>
    ''' Comparisons used as numbers give -1 when true, so terms like 26 * (n = 2) act as signed
    ''' switches throughout. The first hlocate argument moves down the bands (xx + 4 * l) and the
    ''' second moves across the groups.
    ''' </summary>
    Public Sub zywioly(ByVal graph As Graphics)

        Dim liczba(13) As Integer
        Dim Max1, Max2, Max3 As Integer
        Dim a(12, 13) As Integer
        Dim ilCyfKard, ilCyfKardIn As Integer
        Dim Max, druMax, treMax As Integer
        Dim ind1, ind2, ind3 As Integer
        Dim l, m, n, ilZnakow As Integer
        Dim tab(13) As Integer
        Dim xx As Single
        Dim yy, ss As Double
        Dim t0 As String = "OZPW"
        Dim sd0 As String = "KSZKNU"
        ' With the flag true the upper bound is 1 + 1 - 1 = 1, so only the zodiac pass runs;
        ' otherwise n = 2 adds a second table below the first.
        For n = 1 To 1 + 1 + (Bezdom1 = "t" And lw <> "w" Or lw = "h" And bezdomh = "h") * 1
            kredka(16)
            ' xx is 1 for n = 1 and 1 + 26 = 27 for n = 2, shifting the second table 26 text rows
            ' down.
            xx = 1 - 26 * (n = 2)
            Max1 = 0
            Max2 = 0
            Max3 = 0
            If n = 1 Then wyraz = "zodiak"
            If n = 2 Then wyraz = " domy"
            hSize(9)
            hName("Arial")
            hlocate(xx + 1.8, 75 - 9 * aspdom)
            hprint(wyraz, graph)
            hSize(8.5!)
            For l = 1 To 4
                If kolZyw And n = 1 Then

                    ' yy and ss turn the text position of heading letter l into pixels for its
                    ' coloured band: 7 per column and 5.5 per row.
                    yy = 7.0# * (63.0# - 19.3 * aspdom + 2.0#) - 22
                    ss = 5.5 * (xx + 4 * l + 7) - 16

                    If kolor = 0 Then
                        barwa = Color.White
                    Else
                        If l = 1 Then barwa = Color.LightSalmon
                        If l = 2 Then barwa = Color.FromArgb(255, 255, 128)
                        If l = 3 Then barwa = Color.LightGreen
                        If l = 4 Then barwa = Color.LightSkyBlue
                    End If

                    If Not aspdom Then
                        hprostokatpelny(yy - 1, ss, yy - 204, ss - 22, graph)
                    Else
                        hprostokatpelny(yy - 1, ss, yy - 204 - 135 * aspdom, ss - 22, graph)
                    End If

                End If

                kredka(16)

                ' Small column nudges for "O" and "W" in t0; each matching comparison adds -0.1 or
                ' -0.3.
                hlocate(xx + 4 * l + 6, 63.0# + 0.1 * (Mid(t0, l, 1) = "O") + 0.3 * (Mid(t0, l, 1) = "W") - 19.3 * aspdom)
                ' Over the coloured bands the letter prints in black; barwa goes back to atrament
                ' after the loop.
                If kolZyw And n = 1 Then barwa = Color.Black
                hprint(Mid(t0, l, 1), graph)

            Next
            barwa = atrament

            hName("Astrolog1")

            ' 13 slots when the flag is true (12 minus -1), else 12.
            ilZnakow = 12 - (n = 1 And Bezdom1 <> "t" And lw <> "w") * 1
            For l = 1 To ilZnakow
                liczba(l) = 0
            Next

            For l = 1 To 12 - (n = 1 And Bezdom1 <> "t" And lw <> "w") * 1
                ' Tab 0 is never counted, since cells run 1 to 12. It drops points 6, 11 and 12
                ' when yy1 is outside -1..2500, unless lw or typ with nieradixB exempts them. It
                ' also drops 6 or 12 when wysCer or wysEri is off.
                If ((l = 6 Or l = 11 Or l = 12) And Not (lw = "%" Or lw = "k" Or (typ > 2 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili"))) And (yy1 < -1 Or yy1 >= 2500)) Or
                    (l = 6 And Not wysCer) Or (l = 12 And Not wysEri) Then
                    tab(l) = 0
                ElseIf lw = "%" And ir1 = 1 And (l > ip1 + (l = 12) And l < 13 Or l = 6 And ip1 < 12) Then
                    tab(l) = 0
                Else
                    ' Cell = 4 * (ja - 1) + jy, so with ja in 1..3 and jy in 1..4, ja picks the
                    ' group and jy the band; e.g. ja = 2, jy = 3 gives cell 7, band 3 of group 2.
                    tab(l) = 4 * (ja(l) - 1) + jy(l)
                End If
            Next

            ' Inverts tab: liczba(c) counts the points in cell c and a(c, 1..liczba(c)) lists them
            ' in point order.
            For l = 1 To 12
                ilCyfKardIn = 12 - (n = 1 And bezdom1 <> "t" And lw <> "w") * 1
                For m = 1 To ilCyfKardIn
                    If tab(m) = l Then
                        liczba(l) = liczba(l) + 1
                        a(l, liczba(l)) = m
                    End If
                Next
            Next

            ' Max1..Max3 take the largest cell count of group 1 (cells 1-4), group 2 (5-8) and
            ' group 3 (9-12); these become the group widths in glyphs.
            For l = 1 To 12
                If l < 5 Then
                    If liczba(l) > Max1 Then Max1 = liczba(l)
                ElseIf l > 4 And l < 9 Then
                    If liczba(l) > Max2 Then Max2 = liczba(l)
                Else
                    If liczba(l) > Max3 Then Max3 = liczba(l)
                End If
            Next

            If Not aspdom Then

                ' Ranks the groups so ind1..ind3 are group numbers from widest to narrowest. Until
                ' the Max3 test, ind3 briefly holds the smaller of Max1 and Max2 as a value, not a
                ' group number.
                If Max2 > Max1 Then
                    Max = Max2
                    ind1 = 2
                    ind2 = 1
                    ind3 = Max1
                Else
                    Max = Max1
                    ind1 = 1
                    ind2 = 2
                    ind3 = Max2
                End If

                If Max3 > Max Then
                    Max = Max3
                    ind3 = ind2
                    ind2 = ind1
                    ind1 = 3
                Else
                    If Max3 > ind3 Then
                        ind3 = ind2
                        ind2 = 3
                    Else
                        ind3 = 3
                    End If
                End If


                If ind2 = 1 Then druMax = Max1
                If ind2 = 2 Then druMax = Max2
                If ind2 = 3 Then druMax = Max3

                If ind3 = 1 Then treMax = Max1
                If ind3 = 2 Then treMax = Max2
                If ind3 = 3 Then treMax = Max3

                ' When the widths do not add up to the expected count (13 when the n = 1 term is
                ' true, else 12), they are replaced by a fixed layout chosen from the widest and
                ' second widths.
                If Max + druMax + treMax <> 12 - (n = 1 And (bezdom1 <> "t" Or lw = "w" Or lw = "r" And daneImie = "Węzły księżycowe")) * 1 Then

                    If Max > 0 And druMax > 0 And treMax > 0 Then
                        ' Example: widths 3, 2, 1 are all under 5, so each group gets width 4;
                        ' widths 5, 4, 2 become 5, 4, 3.
                        If Max < 5 Then
                            Max = 4
                            druMax = 4
                            treMax = 4

                        ElseIf Max = 5 Then

                            If druMax = 5 Then
                                Max = 5
                                druMax = 5
                                treMax = 2
                            ElseIf druMax = 4 Then
                                Max = 5
                                druMax = 4
                                treMax = 3
                            Else
                                Max = 6
                                druMax = 3
                                treMax = 3
                            End If

                        ElseIf Max = 6 Then

                            If druMax > 3 Then
                                druMax = 4
                                treMax = 2
                            Else
                                druMax = 3
                                treMax = 3
                            End If

                        ElseIf Max = 7 Then

                            If druMax = 4 Then
                                treMax = 1
                            ElseIf druMax = 3 Then
                                treMax = 2
                            Else
                                druMax = 2
                                treMax = 2
                            End If

                        ElseIf Max = 8 Then

                            If druMax = 3 Then
                                treMax = 1
                            Else
                                druMax = 2
                                treMax = 2
                            End If

                        ElseIf Max = 9 Or Max = 10 Then

                            If druMax = 2 Then
                                treMax = 1
                            Else
                                Max = 10
                                druMax = 1
                                treMax = 1
                            End If

                        End If

                    ElseIf druMax = 0 And treMax = 0 Then
                        ' Only one group is occupied, so it gets width 13.
                        Max = 13
                    ElseIf treMax = 0 Then
                        ' Two occupied groups get widths from their difference; e.g. 5 and 3
                        ' differ by 2 and become 7 and 5, while small or equal pairs become 6 and
                        ' 6.
                        If Max < 4 And druMax < 4 Or Max = druMax Then
                            Max = 6
                            druMax = 6
                        ElseIf Max - druMax = 1 Then
                            Max = 7
                            druMax = 6
                        ElseIf Max - druMax = 2 Then
                            Max = 7
                            druMax = 5
                        ElseIf Max - druMax = 3 Then
                            Max = 8
                            druMax = 4
                        ElseIf Max - druMax = 4 Then
                            Max = 9
                            druMax = 3
                        Else
                            Max = 10
                            druMax = 2
                        End If

                    End If

                End If

                ' Writes the adjusted widths back by rank, so Max1..Max3 are again indexed by
                ' group.
                If ind1 = 1 Then Max1 = Max
                If ind1 = 2 Then Max2 = Max
                If ind1 = 3 Then Max3 = Max
                If ind2 = 1 Then Max1 = druMax
                If ind2 = 2 Then Max2 = druMax
                If ind2 = 3 Then Max3 = druMax
                If ind3 = 1 Then Max1 = treMax
                If ind3 = 2 Then Max2 = treMax
                If ind3 = 3 Then Max3 = treMax
            Else
                ' With aspdom each cell shows a single count, so every width is 1.
                Max1 = 1
                Max2 = 1
                Max3 = 1
            End If

            hSize(9)
            For l = 1 To 12

                If Not aspdom Then
                    hName("Astrolog1")
                    For m = 1 To liczba(l)

                        ' The band is (l - 1) mod 4, four text rows apart, and each further glyph
                        ' moves 2 columns right. Groups 2 and 3 are pushed right past the widths
                        ' before them; e.g. l = 6, m = 1 gives row xx + 14, column 65.2 + 2 * Max1
                        ' + 0.5.
                        hlocate(xx + 10 + 4 * (l - 1 - 4 * Int((l - 1) / 4)), 65.2 + 2 * (m - 1) - (2 * Max1 + 0.5) * (l > 4) - (2 * Max2 + 1.1) * (l > 8))

                        barwa2(a(l, m))

                        ' In colour mode on the zodiac pass, points 1, 2 and 13 turn red and 3 to
                        ' 12 navy, overriding barwa2.
                        If (kolZyw And n = 1 And kolor = 1) Then
                            If a(l, m) < 3 Or a(l, m) = 13 Then
                                barwa = Color.Red
                            Else
                                If a(l, m) < 13 Then
                                    barwa = Color.Navy
                                End If
                            End If
                        End If

                        ' The glyph is the a(l, m)-th character of pla in the Astrolog1 font.
                        hprint(Mid(pla, a(l, m), 1), graph)
                        a(l, m) = 0

                    Next
                Else

                    If liczba(l) > 0 Then
                        hName("Arial")
                        ' With aspdom the cell shows its count in Arial instead of glyphs, with
                        ' extra offsets for group 3.
                        hlocate(xx + 10 + 4 * (l - 1 - 4 * Int((l - 1) / 4)), 65.2 - (2 * Max1 + 0.5) * (l > 4) - (2 * Max2 + 1.1 + 0.6 * aspdom) * (l > 8) - 19.5 * aspdom)
                        hprint(liczba(l).ToString, graph)
                    End If

                End If

                liczba(l) = 0
                ' Refills ja (1..3) and jy (1..4) from fi for the next pass; e.g. fi = 8 gives ja
                ' = 8 - 3 * 2 = 2 and jy = 8 - 4 * 1 = 4.
                ja(l) = (fi(l) - 3 * Int((fi(l) - 1) / 3))
                jy(l) = (fi(l) - 4 * Int((fi(l) - 1) / 4))
            Next

            If aspdom Then
                Max = 1
                druMax = 1
                treMax = 1
            End If

            hName("Arial")
            kredka(16)
            hSize(8.5!)

            ' With all three groups occupied, each label sits mid-group; e.g. the second goes at
            ' column 65.5 + 2 * Max1 + Max2.
            If druMax > 0 And treMax > 0 Then

                hlocate(xx + 6, 64.5 + Max1 - 19.1 * aspdom)
                hprint("K", graph)
                hlocate(xx + 6, 65.5 + 2 * Max1 + Max2 - 18.7 * aspdom)
                ' sd0 holds two triples: 3 * n - 1 and 3 * n pick characters 2 and 3 on pass 1 and
                ' 5 and 6 on pass 2, while "K" matches characters 1 and 4.
                hprint(Mid(sd0, 3 * n - 1, 1), graph)
                hlocate(xx + 6, 66.5 + 2 * Max1 + 2 * Max2 + Max3 - 18.3 * aspdom)
                hprint(Mid(sd0, 3 * n, 1), graph)

                ' Dividers fall 14 pixels per width unit (2 columns of 7) and run from y 28 to 138
                ' on pass 1, and 142.5 lower on pass 2.
                hline(450 - 135 * aspdom + Max1 * 14, 28 - 142.5 * (n = 2),
                    450 - 135 * aspdom + Max1 * 14, 138 - 142.5 * (n = 2), graph)

                hline(458 - 131 * aspdom + (Max1 + Max2) * 14, 28 - 142.5 * (n = 2),
                    458 - 131 * aspdom + (Max1 + Max2) * 14, 138 - 142.5 * (n = 2), graph)

                ' Over the coloured bands the dividers are redrawn in black from y 50.
                If kolZyw And n = 1 Then
                    barwa = Color.Black
                    hline(450 - 135 * aspdom + Max1 * 14, 50,
                        450 - 135 * aspdom + Max1 * 14, 138, graph)

                    hline(458 - 131 * aspdom + (Max1 + Max2) * 14, 50,
                        458 - 131 * aspdom + (Max1 + Max2) * 14, 138, graph)
                End If
                barwa = atrament

            ElseIf druMax > 0 And treMax = 0 Then
                ' With two occupied groups, the labels and the single divider follow whichever two
                ' are nonzero.
                If Max1 = 0 Then

                    hlocate(xx + 6, 64.5 + Max2)
                    hprint(Mid(sd0, 3 * n - 1, 1), graph)

                    hlocate(xx + 6, 66 + 2 * Max2 + Max3)
                    hprint(Mid(sd0, 3 * n, 1), graph)

                ElseIf Max2 = 0 Then

                    hlocate(xx + 6, 64.5 + Max1)
                    hprint("K", graph)

                    hlocate(xx + 6, 66 + 2 * Max1 + Max3)
                    hprint(Mid(sd0, 3 * n, 1), graph)

                ElseIf Max3 = 0 Then

                    hlocate(xx + 6, 64.5 + Max1)
                    hprint("K", graph)

                    hlocate(xx + 6, 66 + 2 * Max1 + Max2)
                    hprint(Mid(sd0, 3 * n - 1, 1), graph)

                End If

                If Max1 > 0 Then
                    hline(450 + Max1 * 14, 28 - 142.5 * (n = 2),
                        450 + Max1 * 14, 138 - 142.5 * (n = 2), graph)
                Else
                    hline(450 + Max2 * 14, 28 - 142.5 * (n = 2),
                        450 + Max2 * 14, 138 - 142.5 * (n = 2), graph)
                End If

            ElseIf druMax = 0 And treMax = 0 Then
                hlocate(xx + 6, 77 - 20 * aspdom)
                ' With one occupied group, the offset picks character 3 * n - 2 ("K") when ind1 =
                ' 1, 3 * n - 1 when ind1 = 2 and 3 * n when ind1 = 3.
                hprint(Mid(sd0, 3 * n + 2 * (ind1 = 1) + (ind1 = 2), 1), graph)
            End If

            kredka(16)

        Next

        ' Draws 13 horizontal rules for two tables or 6 for one. Rules after the sixth move up
        ' 11.5 pixels, so the second table's rules run from 148.5 to 280.5 in steps of 22.
        ilCyfKard = 13 + 7 * ((Bezdom1 = "t" And Not (lw = "w" Or lw = "r" And daneImie = "Węzły księżycowe")) Or lw = "h" And bezdomh = "h") * 1

        For l = 0 To ilCyfKard
            hline(432 - 135 * aspdom, 6 + 22 * l +
                     11.5 * (l > 6), 635, 6 + 22 * l +
                     11.5 * (l > 6), graph)

            ' Rules 3 to 5 lie over the coloured bands and are redrawn in black.
            If kolZyw And l > 2 And l < 6 Then
                barwa = Color.Black

                hline(432 - 135 * aspdom, 6 + 22 * l +
                  11.5 * (l > 6), 635, 6 + 22 * l +
                  11.5 * (l > 6), graph)
                barwa = atrament
            End If
        Next

        ' Each table gets three vertical rules: l = 0 and 3 are the left edge, 1 and 4 the right
        ' edge at x 635. Rules 2 and 5 sit 14 pixels inside the left edge and start 22 pixels
        ' lower, below the title row.
        ilCyfKardIn = 5 + 3 * ((Bezdom1 = "t" And Not (lw = "w" Or lw = "r" And daneImie = "Węzły księżycowe")) Or lw = "h" And bezdomh = "h") * 1

        For l = 0 To ilCyfKardIn

            barwa = atrament
            hline(432 - 135 * aspdom - (203 + 135 * aspdom) * (l = 1 Or l = 4) - 14 * (l = 2 Or l = 5), 6 - 142.5 * (l > 2) - 22 * (l = 2 Or l = 5),
                    432 - 135 * aspdom - (203 + 135 * aspdom) * (l = 1 Or l = 4) - 14 * (l = 2 Or l = 5), 138 -
                    142.5 * (l > 2), graph)

            If l = 2 And kolZyw Then
                barwa = Color.Black

                hline(432 - 135 * aspdom + 14, 50, 432 - 135 * aspdom + 14, 138, graph)
                barwa = atrament
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the shared pen pisak from barwa at width param, disposing the previous pen first.
    ''' </summary>
    Public Sub hDraw(ByVal param As Byte)
        grubosc = param
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New System.Drawing.Pen(barwa, grubosc)
    End Sub

    ''' <summary>
    ''' Draws slot i (1..12) of a ring as a 30-degree arc. The grubosc parameter here hides the
    ''' module field. Thickness comes from 2 * grubosc * skalaX + 1 arcs whose radius steps inward
    ''' by 0.5 / skalaX from just under o + 0.5.
    ''' </summary>
    Public Sub hDrawArc(ByVal o As Single, ByVal i As Integer, ByVal grubosc As Integer,
                    ByVal graph As Graphics)
        Dim kolor As Pen = Pens.Red
        Dim prostokat As Rectangle
        Dim startAngle, sweepAngle As Single
        Dim breakPoint As Integer

        ' xd is the reference longitude's offset within its 30-degree sign, and breakPoint is its
        ' sign index minus 7, wrapped into 0..11; e.g. 100 gives xd = 10 and -4, which wraps to 8.
        If typ > 1 Then
            xd = xx2(1) - 30 * Int(xx2(1) / 30)
            breakPoint = Int(xx2(1) / 30) - 7
        Else
            xd = x(1) - 30 * Int(x(1) / 30)
            breakPoint = Int(x(1) / 30) - 7
        End If

        breakPoint = Int(breakPoint - 12 * Int(breakPoint / 12))

        ' Each slot turns back 30 degrees from the previous one; in the example, i = 1 starts at
        ' 10 + 240 = 250 degrees.
        startAngle = xd - 30 * (i - 1) + 30 * breakPoint
        sweepAngle = 30

        ' Colours repeat every four slots. Stock Pens must not be disposed, so only the three pens
        ' created here are disposed at the end.
        If i = 1 Then kolor = Pens.LightSalmon
        If i = 2 Then kolor = New Pen(Color.FromArgb(255, 255, 128))
        If i = 3 Then kolor = Pens.LightGreen
        If i = 4 Then kolor = Pens.LightSkyBlue
        If i = 5 Then kolor = Pens.LightSalmon
        If i = 6 Then kolor = New Pen(Color.FromArgb(255, 255, 128))
        If i = 7 Then kolor = Pens.LightGreen
        If i = 8 Then kolor = Pens.LightSkyBlue
        If i = 9 Then kolor = Pens.LightSalmon
        If i = 10 Then kolor = New Pen(Color.FromArgb(255, 255, 128))
        If i = 11 Then kolor = Pens.LightGreen
        If i = 12 Then kolor = Pens.LightSkyBlue

        Dim j As Integer = 2 * grubosc * skalaX + 1
        For k As Integer = 1 To j

            Dim r As Single = o + 0.5 - 0.5 * k / skalaX
            Dim x, y As Single

            ' With lupka the centre and radius are scaled by skalaX and skalaY; otherwise they
            ' stay in unscaled pixels.
            If lupka Then

                x = (m0 + 7) * skalaX
                y = (n0 + 11) * skalaY
                r = r * skalaX

                prostokat = New Rectangle(x - r, y - r, 2 * r, 2 * r)
            Else
                prostokat = New Rectangle(m0 + 7 - r, n0 + 11 - r, CInt(2 * r), CInt(2 * r))
            End If

            graph.DrawArc(kolor, prostokat, startAngle, sweepAngle)

        Next
        If i = 2 Or i = 6 Or i = 10 Then kolor.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a 60-segment ring at radius 300 * skala, with each segment's colour taken from a digit
    ''' and its degree width from a two-digit field of the term strings. Then it marks point
    ''' positions with small white circles.
    ''' </summary>
    Public Sub hDrawTer(ByVal graph As Graphics)
        Dim kolor As Pen = Pens.Red
        Dim prostokat As Rectangle
        Dim rStep As Single
        Dim breakPoint As Integer
        Dim cumuAngle As Short
        Dim skala As Single = 0.78350514

        cumuAngle = 0

        rStep = 300 * skala
        grubosc = 9 * skala

        xd = xx1(1) - 30 * Int(xx1(1) / 30)
        stb = 90 - xx1(1)
        breakPoint = 6 - Int(xx1(1) / 30)
        breakPoint = Int(breakPoint - 12 * Int(breakPoint / 12))

        If typ > 1 Then
            xd = xx2(1) - 30 * Int(xx2(1) / 30)
            breakPoint = Int(xx2(1) / 30) - 7
        Else
            xd = x(1) - 30 * Int(x(1) / 30)
            breakPoint = Int(x(1) / 30) - 7
        End If

        breakPoint = Int(breakPoint - 12 * Int(breakPoint / 12))

        ' The arcs below use values from xx1(1): xd is its offset within its sign, and breakPoint
        ' is 6 minus its sign index, wrapped into 0..11. stb = 90 - xx1(1) is added to each s1
        ' value to place the marks.
        xd = xx1(1) - 30 * Int(xx1(1) / 30)
        stb = 90 - xx1(1)
        breakPoint = 6 - Int(xx1(1) / 30)
        breakPoint = Int(breakPoint - 12 * Int(breakPoint / 12))

        ' Odpowida za znaki zodiaku w terminach.
        For j As Int16 = 1 To 60
            ' terEgip selects term2 with term1 or term4 with term3; digits 1..5 map to five stock
            ' pens, and any other digit keeps the previous pen.
            If terEgip = True Then
                Deklar.j = CShort(Mid(term2, j, 1))
            Else
                Deklar.j = CShort(Mid(term4, j, 1))
            End If

            If Deklar.j = 1 Then kolor = Pens.DarkOrange
            If Deklar.j = 2 Then kolor = Pens.LimeGreen
            If Deklar.j = 3 Then kolor = Pens.Red
            If Deklar.j = 4 Then kolor = Pens.MediumBlue
            If Deklar.j = 5 Then kolor = Pens.DarkViolet

            If terEgip = True Then
                k = CShort(Mid(term1, 2 * j - 1, 2))
            Else
                k = CShort(Mid(term3, 2 * j - 1, 2))
            End If

            ' cumuAngle is the running total of widths, so each arc starts at xd - cumuAngle - 30
            ' * breakPoint and spans k degrees, and the segments lie end to end.
            cumuAngle += k

            ' The ring's thickness comes from 2 * grubosc * skalaX + 1 arcs, always in scaled
            ' coordinates.
            For l As Integer = 1 To CInt(2 * grubosc * skalaX + 1)

                Dim r As Single = rStep + 0.5 - 0.5 * l / skalaX
                Dim x, y As Single

                x = (m0 + 7) * skalaX
                y = (n0 + 11) * skalaY
                r = r * skalaX

                prostokat = New Rectangle(x - r, _
                             y - r, CInt(2 * r), CInt(2 * r))

                graph.DrawArc(kolor, prostokat, CSng(xd - cumuAngle - 30 * breakPoint), k)
            Next

        Next

        ' Rysowanie kresek wyznaczających miejsca planet.
        For s As Int16 = 1 To 20
            ' A mark is drawn only when s1(s) is below 1000, the point is not hidden by its wys*
            ' flag, and, with Bezdom1 = "t", it is not 12, 13, 19 or 20.
            If s1(s) < 1000 AndAlso _
                Not ((Not wysCer And s = 6) Or (Not wysEri And s = 12) Or _
                     (Bezdom1 = "t" And (s = 12 Or s = 13 Or s = 19 Or s = 20)) Or _
                     (Not wysCzK And s = 16) Or _
                     (Not wysChi And s = 17) Or _
                     (Not wysVtx And s = 19) Or _
                     (Not wysPkt And s = 20)) Then

                ' Marks sit at radius 295 * skala, just inside the ring.
                mx = m0 - fnx(295 * skala, stb + s1(s))
                ny = n0 + fny(295 * skala, stb + s1(s))
                okrag(mx, ny, CInt(skalaX), Color.White, graph)

            End If
        Next

        ' Restores the shared colour and width for later drawing.
        barwa = atrament
        grubosc = 1

    End Sub

    ''' <summary>
    ''' Works like hDraw: replaces pisak with a new pen of barwa at width param.
    ''' </summary>
    Public Sub hgruba(ByVal param As Byte)
        grubosc = param
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New System.Drawing.Pen(barwa, grubosc)
    End Sub

    ''' <summary>
    ''' Clears the whole surface to kolorTla.
    ''' </summary>
    Public Sub hcls(ByVal graph As Graphics)
        graph.Clear(kolorTla)
    End Sub

End Module
