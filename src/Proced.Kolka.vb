' Draws harmonic midpoint wheels and a plain rectangle onto a supplied Graphics, using the
' module's shared drawing state. kolka lays out up to fifteen small wheels in a three-column grid,
' one per present planet. Each wheel marks the planet pairs whose harmonic midpoint falls within
' orb of that planet. kolka then flips kontharm, and in the two-person case swaps the position
' arrays and names, so the next call shows the reverse direction. hprostokatpusty offsets a
' rectangle by the active form, optionally scales it, draws it and, when a record file is open,
' writes it as a text line that includes the bmtx/bmty page offset kolka sets.
Partial Module Proced

    ''' <summary>
    ''' Draws an unfilled rectangle between (m1,n1) and (m2,n2) after moving the corners into the
    ''' active form's area. The pen in pisak is replaced on every call.
    ''' </summary>
    Public Sub hprostokatpusty(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double, ByVal graph As Graphics)
        Dim rect1 As Rectangle
        ' A True comparison converts to -1, so forms 3 and 4 shift 600 units right, while forms 1
        ' and 2 get only the 7-unit margin.
        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)

        ' Forms 1 and 3 move 11 down, form 2 adds 462.5 and form 4 subtracts it, so n1 = 0 becomes
        ' 473.5 on form 2 and -451.5 on form 4.
        If AktForm = 1 Then
            n1 += 11 : n2 += 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11 : n2 = n2 + 462.5 + 11
        ElseIf AktForm = 3 Then
            n1 += 11 : n2 += 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11 : n2 = n2 - 462.5 + 11
        End If

        ' Scaling comes after the form offsets, so the offsets are scaled as well.
        If lupka Then
            m1 *= skalaX : m2 *= skalaX : n1 *= skalaY : n2 *= skalaY
        End If

        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New Pen(barwa, grubosc)
        ' Width and height are absolute differences, so corner order does not change the size.
        rect1 = New Rectangle(CInt(m1), CInt(n1), CInt(Math.Abs(m2 - m1)), CInt(Math.Abs(n2 - n1)))
        graph.DrawRectangle(pisak, rect1)
        ' Writes the rectangle as a comma-separated record with colour and width unless printing
        ' or in the sfera/pomoc views. The Boolean factor is -1 when True, so bmtx and bmty are
        ' added: m1 = 100 with bmtx = 600 is written as 700.
        If druknum1 > 0 And Not drukuj And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc") Then
            Print(druknum1, "prostokatpusty," & Str(m1 - bmtx * (lw = "v" And jestastro Or orient And Not drukuj)) & "," & Str(n1 - bmty * (lw = "v" And jestastro Or orient And Not drukuj)) & "," & Str(m2 - bmtx * (lw = "v" And jestastro Or orient And Not drukuj)) & "," & Str(n2 - bmty * (lw = "v" And jestastro Or orient And Not drukuj)) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(grubosc) & vbCrLf)
        End If
    End Sub

    Public Sub kolka(ByVal graph As Graphics) 'przypisany dla strony 1 form musi być 1
        Dim para(162), pr(162), nk(18) As Integer
        Dim a2k, a1, a2, a3, a10, b1, b2, k As Integer
        Dim xp, yp, m, n, m11, n11 As Single
        Dim s11(18), s01(18), o00, o01, o, s0 As Double
        Dim st1 As String = Nothing
        AktForm = 1
        hsize(9.5)
        hName("Arial")
        ' Arriving from another view always restarts in the "n" direction.
        If kontharm = "t" And odkryj <> "kółka" Then kontharm = "n"
        odkryj = "kółka"

        If horoskop = "harmon" Then
            st1 = "M I D P U N K T Y   H A R M O N I C Z N E"
        ElseIf horoskop = "harmontra" Then
            If kontharm = "n" Then st1 = "Planety tranzytujące w midpunktach natalnych" Else st1 = "Planety natalne w midpunktach tranzytowych"
        ElseIf horoskop = "harmondyrpry" Then
            If kontharm = "n" Then st1 = "Planety dyrekcyjne prymarne w  midpunktach natalnych" Else st1 = "Planety natalne w midpunktach dyrekcyjnych prymarnych"
        ElseIf horoskop = "harmondyrsol" Then
            If kontharm = "n" Then st1 = "Planety dyrekcyjne łuku solarnego w midpunktach natalnych" Else st1 = "Planety natalne w midpunktach dyrekcyjnych łuku solarnego"
        ElseIf horoskop = "harmonpor" Then
            st1 = "Planety osoby B w midpunktach natalnych osoby A"
        End If
        ' Centres the title on a 100-column line; an unmatched horoskop leaves st1 Nothing, whose
        ' length is 0.
        hlocate(1, 50 - Len(st1) / 2)
        hprint(st1, graph)

        hlocate(4, 36)
        hprint("harmoniczna" + Str(har), graph)
        hprint("- orb " + Trim(orb1.ToString()), graph)
        ' Raises the degree sign and lowers orb2 by 0.3 row relative to where the previous hprint
        ' left wiersz and kolumna.
        hlocate(wiersz - 0.3, kolumna - 0.6)
        hprint("°", graph)
        hlocate(wiersz + 0.3, kolumna - 0.5)
        hprint(Trim(orb2.ToString()), graph)
        hlocate(wiersz - 0.3, kolumna - 0.5)
        hName("Astrolog1")
        hsize(8)
        hprint("@", graph)
        hlocate(wiersz + 0.3, kolumna)

        hsize(9)
        hName("Arial")
        hlocate(1, 1)
        If horoskop = "harmon" Then
            osobaA(graph)
        ElseIf horoskop = "harmonpor" Then
            If osobaA1 <> "" Then
                hprint(osobaA1 + " - A", graph)
            Else
                hprint(nieradixA + " - A", graph)
            End If
            hprint("", graph)
            If osobaB1 <> "" Then
                hprint(Space(CShort(4 * Len(osobaB1) / 5)) & "&", graph)
            Else
                hprint(Space(CShort(4 * Len(nieradixB) / 5)) & "&", graph)
            End If
            hprint("", graph)
            If osobaB1 <> "" Then
                hprint(osobaB1 + " - B", graph)
            Else
                hprint(nieradixB + " - B", graph)
            End If
        ElseIf horoskop = "harmontra" Then
            datybiez()
            hprint(databiez, graph)
            hprint("", graph)
            hprint(mt, graph)
            hlocate(wiersz + 4, 1)
            hprint(osobaA1, graph)
        ElseIf Left(horoskop, 9) = "harmondyr" Then
            datybiez()
            hprint(databiez, graph)
            hlocate(wiersz + 3, 1)
            hprint(osobaA1, graph)
        End If

        tabele = 1
        stopka(graph)
        AktForm = 1
        o1 = 52 * st
        o2 = 48 * st
        o3 = 40 * st
        ls = 0

        ' s11 holds the midpoint positions and s0 takes the other set, so in two-chart cases one
        ' chart's planets are tested against the other's midpoints; harmon uses s1 for both.
        For b1 = 1 To 18
            If kontharm = "t" And horoskop <> "harmon" Or horoskop = "harmonpor" Then s11(b1) = s2(b1) Else s11(b1) = s1(b1)
            ' Harmonic angle measured backwards and normalised to 0..360: har = 4 and s11 = 100
            ' give -40, Int(-40/360) = -1, result 320.
            s01(b1) = 360 - s11(b1) * har
            s01(b1) = s01(b1) - 360 * Int(s01(b1) / 360)
        Next b1

        a2k = 0

        For k = 1 To 18
            If kontharm = "n" And horoskop <> "harmonpor" And horoskop <> "harmon" Then s0 = s2(k) Else s0 = s1(k)
            ' A position of 1000 or more marks a planet absent, so it gets no wheel and a2k does
            ' not advance.
            If s0 < 1000 Then
                o00 = 360 - s0 * har
                o00 = o00 - 360 * Int(o00 / 360)
                a2k = a2k + 1
                ' a2k fills a three-column grid: a2k = 5 gives m0 = 320 (column 1) and n0 = 310
                ' (row 1).
                m0 = 120 + 200 * (a2k - 1 - 3 * Int((a2k - 1) / 3))
                n0 = 140 + 170 * Int((a2k - 1) / 3)
                podzial(graph)
                If ved And k = 1 Then wykreslAyanamse(graph)
                hName("Astrolog2")
                okrag(m0, n0, 32, atrament, graph)
                okrag(m0, n0, 65, atrament, graph)

                m = m0 + fnx(82, 90 + o00)
                n = n0 + fny(82, 90 + o00)
                ' Converts drawing units to text rows and columns (5.5 per row, 7 per column) for
                ' hlocate.
                hlocate(n / 5.5 - 0.8, m / 7 - 0.4)
                hsize(14)
                barwa2(k)
                hprint(Mid(pla, k, 1), graph)

                m = m0 + fnx(65, 90 + o00)
                n = n0 + fny(65, 90 + o00)
                okrag(m, n, 2, atrament, graph)

                st1 = ""
                a10 = 0

                ' Every ordered pair is tried, a planet with itself included; harmon skips pairs
                ' containing the wheel's own planet.
                For b1 = 1 To 18
                    For b2 = 1 To 18
                        If s11(b1) < 1000 And s11(b2) < 1000 And Not (horoskop = "harmon" And (b1 = k Or b2 = k)) Then
                            ' o01 is the plain midpoint, o the point half a sector on, reduced
                            ' modulo 360/har: with har = 4, positions 10 and 50 give o01 = 30 and
                            ' o = 75, so s0 = 74 with orb 2 matches.
                            o01 = (s11(b1) + s11(b2)) / 2
                            o = o01 + 360 / har / 2
                            o = o - 360 / har * Int(o * har / 360)

                            ' Matches when within orb of either point, or within orb below a full
                            ' 360/har sector from it.
                            If s0 < 1000 And (Math.Abs(s0 - o01) <= orb Or Math.Abs(s0 - o01) >= 360 / har - orb And Math.Abs(s0 - o01) <= 360 / har Or Math.Abs(s0 - o) <= orb Or Math.Abs(s0 - o) >= 360 / har - orb And Math.Abs(s0 - o) <= 360 / har) Then
                                ok = 0
                                ' A pair whose reverse is already stored is not recorded again, so
                                ' (3,7) and (7,3) count once, though its line is still drawn.
                                For a1 = 1 To a10
                                    If para(a1) = b2 And pr(a1) = b1 Then ok = 1 : Exit For
                                Next a1

                                ' In a single-line If every colon-separated statement depends on
                                ' the condition.
                                If ok = 0 Then a10 = a10 + 1 : para(a10) = b1 : pr(a10) = b2

                                ' Joins the pair's harmonic angles on the inner ring of radius 32.
                                xp = m0 + fnx(32, 90 + s01(b1))
                                n11 = n0 + fny(32, 90 + s01(b1))
                                m11 = m0 + fnx(32, 90 + s01(b2))
                                yp = n0 + fny(32, 90 + s01(b2))
                                kredka(14)
                                hline(xp, n11, m11, yp, graph)

                                ' st1 lists each distinct planet as a two-character field:
                                ' Right(Str(5),2) is " 5" and Right(Str(12),2) is "12", so
                                ' Mid(st1, 2*i-1, 2) reads entry i.
                                If a10 = 1 Then
                                    st1 = Right(Str(para(a10)), 2)
                                    If para(a10) <> pr(a10) Then st1 += Right(Str(pr(a10)), 2)
                                Else
                                    'tu oblicz czy dodawac
                                    ok = 0
                                    For a1 = 1 To CInt(Len(st1) / 2)
                                        If Val(Mid(st1, 2 * a1 - 1, 2)) = para(a10) Then
                                            ok = 1 : Exit For
                                        End If
                                    Next a1

                                    If ok = 0 Then st1 += Right(Str(para(a10)), 2)

                                    ok = 0

                                    For a1 = 1 To CInt(Len(st1) / 2)
                                        If Val(Mid(st1, 2 * a1 - 1, 2)) = pr(a10) Then
                                            ok = 1 : Exit For
                                        End If
                                    Next a1

                                    If ok = 0 Then st1 += Right(Str(pr(a10)), 2)
                                    ok = 0
                                End If
                            End If
                        End If
                    Next b2
                Next b1
                hName("Astrolog1")

                ' Axis from radius 72 at the planet's angle through the centre to radius 32
                ' opposite.
                If a10 > 0 Then
                    m3 = m0 + fnx(72, 90 + o00)
                    n3 = n0 + fny(72, 90 + o00)
                    m4 = m0 + fnx(32, 270 + o00)
                    n4 = n0 + fny(32, 270 + o00)
                    hline(m3, n3, m4, n4, graph)

                    ' nk(b1) is b1's label ring; when another listed planet lies within 13
                    ' harmonic degrees on the same ring, b1 moves out one ring and GoTo ike
                    ' restarts the scan.
                    For a3 = 1 To CInt(Len(st1) / 2)
                        b1 = CInt(Mid(st1, 2 * a3 - 1, 2))
                        nk(b1) = 0
ike:                    For a2 = 1 To (Len(st1) / 2) - 1
                            b2 = CInt(Mid(st1, 2 * a2 - 1, 2))
                            If Not b1 = b2 And Not (horoskop = "harmon" And (b2 = k Or b1 = k)) And Math.Abs(s01(b1) - s01(b2)) < 13 And nk(b1) = nk(b2) Then
                                nk(b1) = nk(b1) + 1
                                GoTo ike
                            End If
                        Next a2

                        ' Ring 0 puts the label at radius 42, ring 1 at 54, and so on.
                        m = m0 + fnx(42 + 12 * nk(b1), 90 + s01(b1))
                        n = n0 + fny(42 + 12 * nk(b1), 90 + s01(b1))
                        hlocate(n / 5.5, m / 7)
                        hsize(9)
                        barwa2(b1)
                        hprint(Mid(pla, b1, 1), graph)
                        m = m0 + fnx(32, 90 + s01(b1))
                        n = n0 + fny(32, 90 + s01(b1))
                        okrag(m, n, 1, atrament, graph)
                    Next a3
                End If
                kredka(16)
            End If
            ' Fifteen wheels fill five rows of three; remaining planets are not drawn.
            If a2k = 15 Then Exit For

            ' The s0 test limits the shift to the iteration that drew wheel 6, not later absent
            ' planets while a2k stays 6. Wheel 7 (n0 = 480) lands at 84 on the second page; bmtx
            ' and bmty keep the offset for recorded coordinates.
            If a2k = 6 And s0 < 1000 And orient And Not drukuj Then 'przenies sie na strone 2
                graph.TranslateTransform(600 * skalaX, -396 * skalaY)
                bmtx = CInt(600 * skalaX)
                bmty = CInt(-396 * skalaY)
                trans = True
            End If
        Next k
        hsize(6.5)

        ' With shifted output True gives -1, so the footer starts at column 8.5 instead of 1.
        hlocate(167, 1 - 7.5 * (orient And Not drukuj))

        hName("Arial")
        hprint(copy, graph)
        hName("Astrolog1")
        hsize(8.5)
        ' Sets the direction for the next call; for harmonpor the A and B positions and names are
        ' exchanged when returning from "t" to "n".
        If horoskop <> "harmon" And kontharm = "n" Then
            kontharm = "t"
        Else
            kontharm = "n"
            If horoskop = "harmonpor" Then
                For b1 = 1 To 18
                    swap(s1(b1), s2(b1))
                Next b1
                swapstring(osobaA1, osobaB1)
                swapstring(osobaA2, osobaB2)
                swapstring(osobaA3, osobaB3)
            End If
        End If
        ' Continuation is offered only while a reverse pass is pending.
        frmAstrolog.mnuKontynuacja.Visible = kontharm = "t"
        frmAstrolog.mnuHoroskop.Visible = True
        frmAstrolog.mnuMidpunktySort.Visible = True
        frmAstrolog.mnuMidpunktyKolka.Visible = kontharm = "n" And horoskop <> "harmon"
        frmAstrolog.mnuMenu.Visible = True
        frmAstrolog.mnuKrok.Visible = False
        frmAstrolog.mnuZmiana.Visible = False

        ' Clears the page shift and bmtx, bmty and trans so later drawing and records are not
        ' offset, even if no shift was applied.
        If orient And Not drukuj Then
            graph.ResetTransform()
            bmtx = 0 : bmty = 0 : trans = False
        End If
    End Sub

End Module
