' Draws a harmonic-positions diagram as twelve strips, one per harmonic, each with a degree scale
' and planet glyphs placed at each position's remainder within that harmonic. The same module also
' maps body positions to divisional-chart signs, prints geographic coordinates, and fills the
' aspect table zasp for higher body indexes by copying representative entries. These routines
' share module-level state such as har, horoskop, konty, odkryj, s, sA, b, dwed, swed and zasp.
' diagram changes har while drawing and puts it back before returning; odkryj and konty tell the
' caller which page of harmonics comes next.
Imports System

Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Media

Partial Module Proced

    ''' <summary>
    ''' Renders one page of the diagram. Harmonics 1-12 are drawn when konty is 0, and 13-24 when
    ''' konty is 1.
    ''' </summary>
    Sub diagram(graph As Graphics)
        'tworzenie wykresu odchyłek od kolejnej harmonicznej
        Dim harhorA As Short
        Dim i, k, hc1, przel, kont As Integer
        Dim pomoc, zza, g5 As Double
        Dim ods(18) As Double
        przyciski()
        ' The strip loop overwrites har, so the caller's harmonic is saved here and restored at
        ' the end.
        harhorA = har '-aktualna harmoniczna

        'określanie wielkości dodatniej odchyłki
        AktForm = 1
        hSize(9)
        hName("Arial")
        kont = har
        ' Transit and direction variants must recompute time and positions into s() before
        ' drawing. For directions, the suffix "pry" or "sol" selects the aw setting before
        ' progresje runs.
        If horoskop = "harmontra" Then
            czasgw()

            bezdom = "h"
            domy("")
            pozycje("")
        ElseIf Left(horoskop, 9) = "harmondyr" Then
            czasgw()
            bezdom = "h"
            If Right(horoskop, 3) = "pry" Then
                aw = "1"
                iws = 1
            Else
                If Right(horoskop, 3) = "sol" Then
                    aw = "2"
                End If
            End If
            progresje()
        End If
        hlocate(1, 1)
        If horoskop = "harmon" Then
            osobaA(graph)
        ElseIf horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
            hprint(osoba2, graph)
            hprint("", graph)
            hprint(osoba3, graph)
        End If

        ' The footer is printed only while odkryj is empty; after the first page odkryj holds
        ' "diagram".
        If odkryj = "" Then
            stopka(graph)
        End If

        hSize(10)
        hlocate(1, 30)

        wstawLogo(graph)
        hprint("DIAGRAM HARMONICZNYCH POŁOŻEŃ PLANET NA OSI", graph)
        hSize(9)
        If horoskop = "harmon" Then
            hlocate(4, 46)
            hprint("harmoniczne  ", graph)
        ElseIf horoskop = "harmontra" Then
            hlocate(3.5, 41)
            hprint("tranzytowe  harmoniczne  ", graph)
        ElseIf Left(horoskop, 9) = "harmondyr" Then
            hlocate(3.5, 41)
            hprint("dyrekcyjne  harmoniczne  ", graph)
        End If
        If konty = 0 Then
            hprint("1 - 12", graph)
        ElseIf konty = 1 Then
            hprint("13 - 24", graph)
        End If
        ' kont offsets the strip number so harmonics continue from 13 on the second page. The
        ' earlier kont = har assignment is overwritten here.
        If konty = 0 Then
            kont = 0
        Else
            kont = 12
        End If
        For hc1 = 1 To 12
            ' In landscape on-screen mode, strips 1-6 are shifted 10 units left. Strips 7-12 are
            ' moved into a second column by a further translation of (620, -455), so bmtx records
            ' the cumulative offset of -10 + 620 = 610.
            If hc1 = 1 And orient And Not drukuj Then graph.TranslateTransform(-10 * skalaX, 0) : bmtx = -10 * skalaX : bmty = 0 : trans = True
            If hc1 = 7 And orient And Not drukuj Then graph.TranslateTransform(620 * skalaX, -455 * skalaY) : bmtx = 610 * skalaX : bmty = -455 * skalaY : trans = True
            har = hc1 + kont
            hlocate(12.72 * hc1 - 3.2, 3)
            hName("Times New Roman")
            hSize(7)
            If har = 1 Then
                If horoskop = "harmontra" Then
                    hprint("pozycje tranzytowe", graph)
                ElseIf Left(horoskop, 9) = "harmondyr" Then
                    hprint("pozycje dyrekcyjne", graph)
                Else
                    hprint("pozycje natalne", graph)
                End If
            Else
                hprint("harmoniczna" & Str(har), graph)
            End If
            ' Each strip's baseline lies 70 units below the previous one; strip 3, for example,
            ' sits at y = 203.
            hline(1, 70 * hc1 - 7, 640, 70 * hc1 - 7, graph)
            'zet-wysokość fragmentu wykresu; zet0-szerokość fragmentu wykresu
            zet = 1 - (har < 11) - (har < 6 Or har = 8) - (har = 3) - 3 * (har = 2) - 9 * (har = 1)
            zet0 = 30 + 6 * ((har = 5) Or (har = 15)) + 4 * (har = 7 Or har = 14) + 15 * (har = 8) + 10 * (har = 9) + 12 * (har = 10) - 3 * (har = 11) + 2 * (har = 13) + (har - 9) * (har > 15 And har < 18 Or har > 20) + (har - 8) * (har > 17 And har < 21)
            ' zza is the spacing between labelled ticks. For har = 1 it is 12*30/6 = 60, so labels
            ' fall at 0, 60, 120 and so on up to 360.
            zza = zet * zet0 / (6 + (har = 8 Or har = 9 Or har = 18 Or har > 21))
            g5 = 30 / zet0
            przel = 0
            k = 1
            ' i is the match tolerance for labels: 2 when har < 7, otherwise 1.
            i = 1 - (har < 7)
            For pomoc = 0 To zet0 * zet Step zet
                przel = 1 - przel
                hName("Times New Roman")
                hSize(7)
                ' The tick x-coordinate is 4 + 21*pomoc*g5/zet. Because g5 = 30/zet0 and pomoc
                ' ends at zet0*zet, the last tick is always at 4 + 21*30 = 634, so every strip
                ' spans 630 units whatever the harmonic.
                hline(4 + 21 * pomoc * g5 / zet, 70 * hc1 - 9, 4 + 21 * pomoc * g5 / zet, 70 * hc1 - 4, graph)
                If pomoc > 0 Then
                    ' A label is printed when pomoc lies within ±i of the next multiple k*zza. k
                    ' then advances so that the same multiple is not labelled twice.
                    If pomoc > k * zza - i And pomoc < k * zza + i Then
                        ' The column is moved left by the digit count so the number ends just
                        ' before its tick.
                        hlocate(12.72 * hc1 - 3, 3 - Len(Trim(Str(pomoc))) + 0.5 * (pomoc < 10) + 3 * pomoc * g5 / zet)
                        hprint(Trim(Str(pomoc)), graph)
                        hName("Arial")
                        hSize(9.5)
                        ' The degree sign is placed relative to the cursor position that the
                        ' preceding number print left behind.
                        hlocate(wiersz - 0.2, kolumna - 0.5)
                        hprint("°", graph)
                        k = k + 1
                    End If
                ElseIf pomoc = 0 Then
                    hlocate(12.72 * hc1 - 3, 1)
                    hprint("0", graph)
                    hName("Arial")
                    hSize(9.5)
                    hlocate(wiersz - 0.2, kolumna - 0.5)
                    hprint("°", graph)
                End If
            Next pomoc
            For hc As Short = 1 To 18
                ' ods is the position reduced modulo 360/har; for example, sA = 250 with har = 3
                ' gives 250 - 120*Int(750/360) = 10. Bodies 6, 11, 12 and 17 are excluded for
                ' years outside -1 to 2499, except in directions, and each flag-controlled body is
                ' excluded when its flag is off. Natal charts also drop 13 and 14 when bezdomA is
                ' "t". Every excluded body gets the sentinel 1000.
                If horoskop = "harmon" And Not ((hc = 6 Or hc = 11 Or hc = 12 Or hc = 17) And (yyA < -1 Or yyA >= 2500) Or hc = 6 And Not wysCer Or hc = 12 And Not wysEri Or hc = 16 And Not wysCzK Or hc = 17 And Not wysChi Or (hc = 13 Or hc = 14) And bezdomA = "t") Then
                    ods(hc) = sA(hc) - (360 / har) * Int(sA(hc) * har / 360)
                ElseIf horoskop = "harmontra" And Not ((hc = 6 Or hc = 11 Or hc = 12 Or hc = 17) And (y < -1 Or y >= 2500) Or hc = 6 And Not wysCer Or hc = 12 And Not wysEri Or hc = 16 And Not wysCzK Or hc = 17 And Not wysChi) Then
                    ods(hc) = s(hc) - (360 / har) * Int(s(hc) * har / 360)
                ElseIf Left(horoskop, 9) = "harmondyr" And Not (hc = 6 And Not wysCer Or hc = 12 And Not wysEri Or hc = 16 And Not wysCzK Or hc = 17 And Not wysChi) Then
                    ods(hc) = s(hc) - (360 / har) * Int(s(hc) * har / 360)
                Else
                    ods(hc) = 1000
                End If
            Next hc
            hName("Astrolog1")
            ow = 12.72 * hc1 + 0.8
            ' b holds each glyph's stacking level within the current strip, so it is cleared for
            ' every strip.
            For hc As Short = 1 To 18
                b(hc) = 0
            Next hc
            hSize(9)
            For pl As Short = 1 To 18
                If ods(pl) < 1000 Then
                    For hc As Short = 1 To pl - 1
                        ' A planet closer than zet*zet0/45 (8° for har = 1) to an earlier drawn
                        ' planet is raised one level above it. When several earlier planets are
                        ' close, the last one checked decides the level.
                        If ods(hc) < 1000 And Math.Abs(ods(hc) - ods(pl)) < (zet * zet0 / 45) Then
                            b(pl) = b(hc) + 1
                        End If
                    Next hc
                    ' Colour index: 14 for bodies 1-2, 12 for body 13, 13 for body 14, 16 for
                    ' bodies above 14, and 1 for all others.
                    kredka(1 - 13 * (pl < 3) - 11 * (pl = 13) - 12 * (pl = 14) - 15 * (pl > 14))
                    hline(4 + 21 * ods(pl) * g5 / zet, 70 * hc1 - 6, 4 + 21 * ods(pl) * g5 / zet, 70 * hc1 - 3, graph)
                    hlocate(ow + 2 * b(pl), 1 + 3 * ods(pl) * g5 / zet - 0.5)
                    ' The glyph is the pl-th character of pla, drawn in the Astrolog1 font.
                    hprint(Mid(pla, pl, 1), graph)
                End If
            Next pl
        Next hc1
        kredka(16)
        hSize(6.5)
        hlocate(166.5 + 2.5 * ((orient And Not drukuj)), 1 - 8.5 * ((orient And Not drukuj)))
        hName("Arial")
        hprint(copy, graph)
        ' After the loop har equals 12 + kont. A value of 12 means the first page was drawn, so
        ' odkryj is set to "diagram"; after the second page both odkryj and konty are reset.
        If har = 12 Then
            odkryj = "diagram"
        Else
            odkryj = ""
            konty = 0
        End If
        har = harhorA

        ' The transform is reset so that later drawing on graph is not shifted.
        If orient And Not drukuj Then graph.ResetTransform() : trans = False
    End Sub

    ''' <summary>
    ''' Loads ten bodies into dwed from selected da slots, with slot 0 taken from da(13). It then
    ''' converts them to divisional signs according to par; when par is 0 or 1, the copied values
    ''' are left unchanged.
    ''' </summary>
    Sub Divisional(par As Byte)
        Dim i1 As Short
        For i1 = 1 To 5
            dwed(i1) = da(i1)
        Next i1
        For i1 = 6 To 7
            dwed(i1) = da(i1 + 1)
        Next
        dwed(8) = da(15)
        dwed(9) = da(18)
        dwed(0) = da(13) 'ks.Północny zawsze znajduje się w 1 domu
        If par = 3 Then
            For i1 = 0 To 9
                '--------------matyczna konstrukcja rozwiązania także na przypadek przejścia z końca na początek zodiaku
                x1 = swed(i1) - 30 * (dwed(i1) - 1)
                dwed(i1) = dwed(i1) + 4 * Int(x1 / 10)
                dwed(i1) = dwed(i1) - 12 * Int(dwed(i1) / 13)
            Next i1
        ElseIf par > 1 Then
            For i1 = 0 To 9
                ' Multiplying the longitude by par and dividing by 30 gives a sign count, reduced
                ' modulo 12 to the range 0-11. For example, par = 9 and swed = 100 give Int(30) =
                ' 30, which reduces to 6.
                dwed(i1) = Int(par * swed(i1) / 30)
                dwed(i1) = dwed(i1) - 12 * Int(dwed(i1) / 12)
            Next i1
        End If
    End Sub

    ''' <summary>
    ''' Prints the longitude and latitude lines from the strings that wspolrzgeogr fills in:
    ''' degrees, minutes, and a direction letter after the Astrolog1 "@" glyph.
    ''' </summary>
    Sub dlugszer(graph As Graphics)
        wspolrzgeogr()
        hName("Arial")
        hlocate(wiersz, 1)
        hprint("dług.geogr.", graph)

        ' A three-digit longitude starts one column earlier (10 instead of 11) so that its last
        ' digit lines up.
        hlocate(wiersz, 11 + (Val(ad) >= 100))

        hprint(ad, graph)
        hSize(10)
        hlocate(wiersz, 13)
        hprint("°", graph)
        hSize(9)
        hlocate(wiersz, 14.1)
        hprint(bd, graph)
        hlocate(wiersz, 16.1)
        hName("Astrolog1")
        hprint("@", graph)
        hName("Arial")
        hlocate(wiersz, 17.5)
        hprint(dg, graph)
        hprint("", graph)
        hprint("szer.geogr.", graph)

        hlocate(wiersz, 11)
        hprint(ae, graph)
        hSize(10)
        hlocate(wiersz, 13)
        hprint("°", graph)
        hSize(9)
        hlocate(wiersz, 14.1)
        hprint(be, graph)
        hlocate(wiersz, 16.1)
        hName("Astrolog1")
        hprint("@", graph)
        hName("Arial")
        hlocate(wiersz, 17.5)
        hprint(sg, graph)
        hprint("", graph)
    End Sub

    ''' <summary>
    ''' Fills zasp entries for body indexes 19-27 by copying from representative indexes: 19-20 copy
    ''' from 13, 21-24 from 14, and 25-27 from 17. Planes i1 16-18 copy from plane 14, and
    ''' sprawdzZakres runs once the table is complete.
    ''' </summary>
    Sub doprecyzujZakres()
        Dim m1 As Byte
        Dim v1, u1, i1 As Byte
        For m1 = 0 To 4
            For i1 = 1 To 18
                For v1 = 1 To 27
                    For u1 = 1 To 27
                        If i1 < 16 Then
                            ' For m1 values 3 and 4 the entry depends only on v1, so each row is
                            ' copied across from its u1 = 1 entry.
                            If m1 > 2 Then
                                If v1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, v1, 1, i1)
                                ElseIf v1 = 19 Or v1 = 20 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 13, 1, i1)
                                ElseIf v1 > 20 And v1 < 25 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 14, 1, i1)
                                ElseIf v1 > 24 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 17, 1, i1)
                                End If
                            Else
                                ' Pairs inside one group take a fixed source entry. That is the
                                ' diagonal when m1 = 2, but (13,14) or (6,12) when m1 < 2.
                                If v1 = 13 And (u1 = 19 Or u1 = 20) Or v1 = 19 And (u1 = 13 Or u1 = 20) Or v1 = 20 And (u1 = 13 Or u1 = 19) Then
                                    If m1 < 2 Then
                                        zasp(m1, v1, u1, i1) = zasp(m1, 13, 14, i1)
                                    Else
                                        zasp(m1, v1, u1, i1) = zasp(m1, 13, 13, i1)
                                    End If
                                ElseIf (v1 = 13 Or v1 = 19 Or v1 = 20) And u1 > 20 And u1 < 25 Or v1 > 20 And v1 < 25 And (u1 = 13 Or u1 = 19 Or u1 = 20) Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 13, 14, i1)
                                ElseIf (v1 = 13 Or v1 = 19 Or v1 = 20) And u1 > 24 Or v1 > 24 And (u1 = 13 Or u1 = 19 Or u1 = 20) Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 13, 17, i1)
                                ElseIf (v1 = 14 Or v1 > 20 And v1 < 25) And (u1 = 14 Or u1 > 20 And u1 < 25) Then
                                    If m1 < 2 Then
                                        zasp(m1, v1, u1, i1) = zasp(m1, 13, 14, i1)
                                    Else
                                        zasp(m1, v1, u1, i1) = zasp(m1, 14, 14, i1)
                                    End If
                                ElseIf (v1 = 17 Or v1 > 24) And (u1 = 17 Or u1 > 24) Then
                                    If m1 < 2 Then
                                        zasp(m1, v1, u1, i1) = zasp(m1, 6, 12, i1)
                                    Else
                                        zasp(m1, v1, u1, i1) = zasp(m1, 17, 17, i1)
                                    End If
                                ElseIf v1 > 20 And v1 < 25 And u1 > 24 Or u1 > 20 And u1 < 25 And v1 > 24 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 14, 17, i1)
                                ElseIf (v1 = 19 Or v1 = 20) And u1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 13, u1, i1)
                                ElseIf (u1 = 19 Or u1 = 20) And v1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, v1, 13, i1)
                                ElseIf v1 > 20 And v1 < 25 And u1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 14, u1, i1)
                                ElseIf u1 > 20 And u1 < 25 And v1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, v1, 14, i1)
                                ElseIf v1 > 24 And u1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, 17, u1, i1)
                                ElseIf u1 > 24 And v1 < 19 Then
                                    zasp(m1, v1, u1, i1) = zasp(m1, v1, 17, i1)
                                End If
                            End If
                        Else
                            ' This branch works because the i1 loop runs upward, so plane 14 is
                            ' already completed before planes 16-18 copy from it.
                            zasp(m1, v1, u1, i1) = zasp(m1, v1, u1, 14)
                        End If
                    Next u1
                Next v1
            Next i1
        Next m1
        sprawdzZakres()
    End Sub

End Module
