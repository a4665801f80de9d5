' Computes and draws three related outputs from module-level chart state. Antiscia contacts are
' drawn as a small grid, 38 derived points (parab) are calculated from the sA and xA positions,
' and those points are drawn as a table with aspect marks. A dispatcher picks which aspect
' routines run for the current chart mode. All routines share globals: a text cursor (wiersz,
' kolumna) that hlocate sets and that the code reads back after each hprint to place the next
' glyph, plus the current colour in barwa and the font set by hName and hSize. arabskie must fill
' parab before arabskieTab reads it, and wyliczoneArabskie records that it has done so.
Option Strict Off
Option Explicit On
Partial Module Proced

    ''' <summary>
    ''' Only pairs within 4 degrees are listed, up to three rows of five entries. The loop stops
    ''' once the third row is full.
    ''' </summary>
    Public Sub antisciaRad(ByVal graph As Graphics)
        Dim i, j, k As Short, br As Short
        ' c(i) holds the antiscion of point i, its mirror across 0/180, kept in [0, 360). Entries
        ' for points whose s1 value is 1000 or more stay at 0.
        Dim c(20) As Double
        ' a(i, k) is 1 for an antiscia contact, 7 for a contra-antiscia contact within 4 degrees
        ' of 180, and 0 otherwise. 1 and 7 are also used as positions in kk.
        Dim a(20, 20) As Double
        ' ak counts contacts found and picks the next cell of the 5-column background grid.
        Dim ak As Byte
        For i = 1 To 20
            If s1(i) < 1000 Then
                c(i) = 180 - s1(i)
                ' Reduces to [0, 360). For example, s1 = 200 gives 180 - 200 = -20, and -20 - 360
                ' * Int(-0.055) = -20 + 360 = 340.
                c(i) = c(i) - 360 * Int(c(i) / 360)
            End If
        Next i
        hSize(7.5!)
        hlocate(53.6, 57)
        hprint("Antiscia", graph)
        hlocate(54.25, 63)
        ' br counts row wraps already made and jk counts entries in the current row. Both drive
        ' the three-row limit.
        br = 0
        jk = 0
        ak = 0
        For i = 1 To 20
            ' And binds tighter than Or, so each "i = n And Not flag" term excludes one point on
            ' its own. Points 13 and 14 are dropped whenever bezdom1 is "t".
            If s1(i) < 1000 And Not (i = 6 And Not wysCer Or i = 12 And Not wysEri _
                Or (i = 13 Or i = 14) And bezdom1 = "t" Or i = 16 And Not wysCzK _
                Or i = 17 And Not wysChi Or i = 19 And Not wysVtx Or i = 20 And Not wysPkt) Then
                ' k runs only up to i, so each unordered pair is tested once. The point is also
                ' tested against itself, so s1 = 91 (antiscion 89) gives a 2-degree hit.
                For k = 1 To i
                    If s1(k) < 1000 And Not (k = 6 And Not wysCer Or k = 12 And Not wysEri _
                        Or (k = 13 Or k = 14) And bezdom1 = "t" Or k = 16 And Not wysCzK _
                        Or k = 17 And Not wysChi Or k = 19 And Not wysVtx Or k = 20 And Not wysPkt) Then
                        ' The plain difference is used without wrapping at 360. For example, c(i)
                        ' = 170 and s1(k) = 172 give zet = 2.
                        zet = Math.Abs(c(i) - s1(k))
                        If zet <= 4 Then
                            a(i, k) = 1
                            ak = ak + 1
                            If kolAsp Then
                                barwa = Color.FromArgb(255, 255, 128)
                                ' Cell n = ak - 1 sits in column n Mod 5 and row Int(n / 5). Each
                                ' cell is 40.6 by 12 units, starting at (432, 290).
                                hprostokatpelny(432 + 40.6 * ((ak - 1) Mod 5), 290 + 12 * Int((ak - 1) / 5), _
                                            472.6 + 40.6 * ((ak - 1) Mod 5), 302 + 12 * Int((ak - 1) / 5), graph)
                            End If
                        ElseIf Math.Abs(zet - 180) <= 4 Then
                            ' Contra-antiscia: the mirror point lies within 4 degrees of
                            ' opposition to point k.
                            a(i, k) = 7
                            ak = ak + 1
                            If kolAsp Then
                                barwa = Color.LightSalmon
                                hprostokatpelny(432 + 40.6 * ((ak - 1) Mod 5), 290 + 12 * Int((ak - 1) / 5), _
                                            472.6 + 40.6 * ((ak - 1) Mod 5), 302 + 12 * Int((ak - 1) / 5), graph)
                            End If
                        Else
                            a(i, k) = 0
                        End If
                        barwa = atrament
                        hName("Astrolog1")
                        If a(i, k) > 0 Then
                            ' When the row holds five entries, the cursor moves down a line. On
                            ' the third row, a further hit leaves the k loop instead.
                            If jk = 5 Then
                                If br = 2 Then Exit For
                                hlocate(wiersz + 2.18, 63)
                                jk = 0
                                br = br + 1
                            End If
                            If i < 20 Then
                                If i = 14 And kolAsp Then
                                    barwa = Color.FromArgb(192, 0, 192)
                                ElseIf i < 3 And a(i, k) = 7 Then
                                    barwa = Color.Yellow
                                Else : barwa2(i)
                                End If
                                hName("Astrolog1")
                                hprint(Mid(pla, i, 1), graph)
                            Else
                                ' Point 20 is written as "Z" in the Astrolog2 font rather than a
                                ' glyph taken from pla.
                                hName("Astrolog2") : barwa = atrament
                                hprint("Z", graph)
                                hName("Astrolog1")
                            End If
                            hlocate(wiersz, kolumna - 0.5)
                            If a(i, k) = 1 Then
                                If Not kolAsp Then barwa1(1) Else : barwa = atrament
                                hprint(Mid(kk, 1, 1), graph)
                                hlocate(wiersz, kolumna - 0.5)
                                If k = 14 And kolAsp Then
                                    barwa = Color.FromArgb(192, 0, 192)
                                Else : barwa2(k)
                                End If
                                hprint(Mid(pla, k, 1), graph)
                                hName("Arial") : barwa = atrament
                                hlocate(wiersz - 0.2, kolumna - 0.3)
                                ' The orb in whole degrees is printed small and raised beside the
                                ' glyph pair.
                                hprint(CInt(zet).ToString(), graph)
                                hlocate(wiersz + 0.2, kolumna + 0.4)
                                jk = jk + 1
                            ElseIf a(i, k) = 7 Then
                                If Not kolAsp Then barwa1(7) Else : barwa = atrament
                                hprint(Mid(kk, 7, 1), graph)
                                hlocate(wiersz, kolumna - 0.5)
                                If k = 14 Then
                                    barwa = Color.FromArgb(192, 0, 192)
                                ElseIf k < 3 And kolAsp Then
                                    barwa = Color.Yellow
                                Else : barwa2(k)
                                End If
                                hprint(Mid(pla, k, 1), graph)
                                hName("Arial")
                                ' For contra-antiscia the printed orb is the distance from 180.
                                ' For example, zet = 177 is printed as 3.
                                zet = Math.Abs(180 - zet)
                                barwa = atrament
                                hlocate(wiersz - 0.2, kolumna - 0.3)
                                hprint(CInt(zet).ToString(), graph)
                                hlocate(wiersz + 0.2, kolumna + 0.4)
                                jk = jk + 1
                            End If
                        End If
                    End If
                Next k
                ' Leaves the outer loop too, once the third row is full.
                If br = 2 And jk = 5 Then Exit For
            End If
        Next i
        barwa = Color.Gray
        ' Dotted gray lines split the 203-by-37 box into 3 rows and 5 columns. 432 + 5 * 40.6 =
        ' 635 is the right edge.
        For j = 1 To 2
            hlindot(432, 290 + 12 * j, 635, 290 + 12 * j, graph)
        Next j
        For i = 1 To 4
            hlindot(432 + 40.6 * i, 290, 432 + 40.6 * i, 327, graph)
        Next i
        barwa = atrament
        hprostokatpusty(432, 290, 635, 327, graph)
        barwa = Color.Black
    End Sub

    ''' <summary>
    ''' Each parab(d) starts as a difference of two sA positions (an arc). It is then added to or
    ''' subtracted from xA(1) and reduced to [0, 360).
    ''' </summary>
    Public Sub arabskie()
        Dim k, d As Integer
        wyliczoneArabskie = False
        spa = Nothing
        ' spa gets 37 characters (codes 90 to 126) plus "Y", giving one glyph per derived point.
        ' arabskieTab reads it by index 1 to 38.
        For k = 90 To 126
            spa &= Chr(k)
        Next k
        spa &= "Y"
        spa5 = "PONCQ-ewrponaikv<UT+*)(&%#l!|jgfdZYWXq"
        'formuły znak-znak
        'znak
        For d = 1 To 4
            ' parab(1..4) are sA(2..5) measured from sA(1), and parab(5..9) are sA(7..11) measured
            ' from sA(1).
            parab(d) = sA(d + 1) - sA(1)
        Next d
        'koniunkcje
        For d = 5 To 9
            parab(d) = sA(d + 2) - sA(1)
        Next d
        Dim xxx As Double = xA(1) - xA(10)
        ' xxx is xA(1) - xA(10) reduced to [0, 360). It feeds wwwa, which is used as a term in
        ' parab(35) and parab(38).
        xxx -= 360 * Int(xxx / 360)
        Dim xxxa As Double = 180 - xxx
        'część przeznaczenia z konstelacją gwałtowną
        'jest nią ten punkt, którego średnia arytmetyczna
        'jego odległości od ASC i MC wyraża się położeniem
        'drugiego spośród tych punktów
        Dim wwwa As Double = xA(1) + 180 + xxxa / 3
        'koniunkcje ASC i MC oraz ASC i PF
        'pomiędzy planetami
        parab(10) = sA(1) - sA(2) : parab(11) = sA(3) - sA(2) : parab(12) = sA(4) - sA(2) : parab(13) = sA(7) - sA(2)
        parab(14) = sA(2) - sA(3) : parab(15) = sA(5) - sA(3) : parab(16) = sA(9) - sA(3) : parab(17) = sA(11) - sA(3)
        parab(18) = sA(2) - sA(4) : parab(19) = sA(3) - sA(4) : parab(20) = sA(7) - sA(4)
        parab(21) = sA(1) - sA(5) : parab(22) = sA(4) - sA(5) : parab(23) = sA(8) - sA(5)
        parab(24) = sA(9) - sA(5) : parab(25) = sA(11) - sA(5)
        parab(26) = sA(1) - sA(7) : parab(27) = sA(1) - sA(8) : parab(28) = sA(2) - sA(8)
        parab(29) = sA(5) - sA(8) : parab(30) = sA(7) - sA(8) : parab(31) = sA(2) - sA(9) : parab(32) = sA(7) - sA(9)
        parab(33) = sA(1) - sA(10) : parab(34) = sA(3) - sA(10) : parab(35) = wwwa - sA(2)
        parab(36) = xA(7) - sA(4) : parab(37) = sA(4) - xA(7) : parab(38) = sA(8) - wwwa
        ' www is the arc from xA(1) to sA(1) in [0, 360). Values below 180 take the signed branch
        ' below.
        Dim www As Double = sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360)
        For d = 1 To 38
            If www < 180 Then
                ' A Boolean True converts to -1, so the factor is -1 for dn = 45, +1 for dn = 43
                ' and 0 otherwise. With dn = 45, xA(1) = 100 and an arc of 30, the result is 70.
                parab(d) = xA(1) + ((dn = 45) - (dn = 43)) * parab(d)
            Else : parab(d) = xA(1) + parab(d)
            End If
            ' Reduces negatives and values of 360 or more into [0, 360). For example, 100 + 300 =
            ' 400 becomes 40.
            parab(d) = parab(d) - 360 * Int(parab(d) / 360)
        Next d
        ' Set only after all 38 points are reduced, so a reader of the flag never sees a partial
        ' parab.
        wyliczoneArabskie = True
    End Sub

    ''' <summary>
    ''' Draws one row per derived point with its name, its formula and its position. Each visible
    ''' chart point then gets a column showing the aspect glyph, or a dash when no aspect within 1
    ''' degree is found.
    ''' </summary>
    Public Sub arabskieTab(ByVal graph As Graphics)
        Dim ii, jj, k, ll, nn As Integer, www As Double, on2 As Single
        ' Names are fixed 19-character fields, so row ii reads characters 19 * ii - 18 to 19 * ii.
        Dim obszar1 As String = "Szczęścia          Handlu             Miłości            Namiętności        Rozwoju i sławy    Fatalizmu          Katastrof          Zdrady             Organizacji        Duchowości         Podróży            "
        obszar1 &= "Córek              Synów              Wiedzy i wychowaniaInteligencji       Astrologii         Odrodzenia         Matki              Sztuki             Popularności       Zapału             Zmysłowości i seksu"
        obszar1 &= "Operacji           Wynalazczości      Energii            Wiary i religii    Ojca               Spadków            Chorób             Rodzeństwa         Przyjaciół         Przygód            Idealizmu          "
        obszar1 &= "Oszustwa           Śmierci            Małżeństwa         Rozwodu            Nieszczęścia       "
        ' Two glyph characters per row: character 2 * ii - 1 is the first formula term and 2 * ii
        ' is the second.
        Dim obszar2 As String = """!#!$!%!'!(!)!*!+!!""#""$""'""""#%#)#+#"
        obszar2 &= """$#$'$!%$%(%)%+%!'!(""(%('("")')!*#*8""7$$7(8"

        www = sA(1) - xA(1) - 360 * Int((sA(1) - xA(1)) / 360)
        ' nn counts hidden point columns. Outside the year range, points 6, 11, 12 and 17 are
        ' hidden, plus 16 unless wysCzK is set: 4 - (Not False) = 4 - (-1) = 5.
        If yyA < -1 Or yyA >= 2500 Then
            nn = 4 - (Not wysCzK)
        Else
            nn = 0
            If Not wysCer Then nn = nn + 1
            If Not wysEri Then nn = nn + 1
            If Not wysCzK Then nn = nn + 1
            If Not wysChi Then nn = nn + 1
        End If
        If bezdomA = "t" Then nn = nn + 2
        ' on2 is the column width in text units across 47.43 units. For example, nn = 2 gives 15
        ' columns of 3.162 units, and 7 * 47.43 = 332.01 is the same span in drawing units.
        on2 = 47.43 / (17 - nn)
        stopka(graph)
        AktForm = 2
        ' napisy nazw punktów i znaków
        hlocate(1.5, 9.7)
        hSize(8.0!)
        hName("Arial")
        hprint("Punkt", graph)
        hlocate(1.5, 22.6)
        hprint("sposób obliczania", graph)
        hlocate(1.5, 37.1)
        hprint("położenie", graph)
        hName("Astrolog1")
        hSize(10.0!)
        jj = 0
        For ii = 1 To 17
            ' This condition must match the one in the row loop and the count in nn, or headers,
            ' marks and separators drift apart.
            If Not (ii = 6 And Not wysCer Or ii = 12 And Not wysEri Or ii = 16 And Not wysCzK _
                    Or ii = 17 And Not wysChi Or (ii = 6 Or ii = 11 Or ii = 12 Or ii = 17) _
                    And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (ii = 13 Or ii = 14)) _
                Then
                hlocate(1.8, 45.3 + on2 * jj + (on2 - 2.79) / 2)
                jj = jj + 1
                barwa2(ii)
                hprint(Mid(pla, ii, 1), graph)
            End If
        Next ii
        hline(1, 1, 640, 1, graph)
        hline(1, 19, 640, 19, graph)
        ' formuły i wartości
        For ii = 1 To 38
            hName("Arial")
            hSize(8.0!)
            kredka(16)
            ' ow keeps the row position (5, 7, ... 79) because later hprint calls move wiersz.
            hlocate(3 + 2 * ii, 2) : ow = wiersz
            hprint(Mid(obszar1, 19 * ii - 18, 19), graph)
            hlocate(ow + 0.4, 19) : hName("Astrolog2")
            ' False is 0 and True is -1 here, so row 7 uses size 9 and the other rows use size 8.
            hSize(8 - (ii = 7))
            hprint(Mid(spa, ii, 1), graph)
            kredka(16)
            hSize(8.0!)
            hlocate(ow, 24.5)
            hName("Arial")
            hprint("Asc ", graph)
            If dn = 43 Or www > 180 Then
                hlocate(ow, kolumna)
                hprint("+ ", graph)
            Else
                hlocate(ow - 0.2, kolumna)
                hprint("- ", graph)
            End If
            hlocate(ow, kolumna)
            If ii = 35 Then
                hprint("8d", graph)
            ElseIf ii = 36 Then
                hprint("7d", graph)
            Else
                hName("Astrolog1")
                hlocate(ow + 0.2, kolumna)
                hprint(Mid(obszar2, 2 * ii - 1, 1), graph)
            End If
            hName("Arial")
            If dn = 43 Or www > 180 Then
                hlocate(ow - 0.2, 31)
                hprint("-", graph)
            Else
                hlocate(ow, 30.5)
                hprint("+", graph)
            End If
            If ii < 37 Then
                hlocate(ow + 0.2, 32) : hName("Astrolog1")
                hprint(Mid(obszar2, 2 * ii, 1), graph)
            ElseIf ii = 37 Then
                hlocate(ow, 32)
                hName("Arial")
                hprint("7d", graph)
            Else
                hlocate(ow, 32)
                hName("Arial")
                hprint("8d", graph)
            End If
            hName("Arial")
            hlocate(ow, 36.7)
            ' gwiazdyEklipt reads zet and leaves x1, y1 and z0. These serve as positions into the
            ' two-character fields of ng and into zzod.
            zet = parab(ii)
            gwiazdyEklipt(2)
            hprint(Mid(ng, CByte(2 * x1 + 1), 2), graph)
            hName("Arial")
            hSize(10.0!)
            hlocate(ow - 0.25, kolumna - 0.5)
            hprint("°", graph)
            hSize(8.0!)
            hlocate(ow, kolumna - 0.5)
            hprint(Mid(ng, CByte(2 * y1 + 1), 2), graph)
            hName("Astrolog1")
            hlocate(ow - 0.25, kolumna - 0.5)
            hprint("@", graph)
            hlocate(ow + 0.25, kolumna - 0.25)
            hprint(Mid(zzod, CByte(z0), 1), graph)
            jj = 0
            For k = 1 To 17
                If Not (k = 6 And Not wysCer Or k = 12 And Not wysEri Or k = 16 And Not wysCzK _
                        Or k = 17 And Not wysChi Or (k = 6 Or k = 11 Or k = 12 Or k = 17) _
                            And (yyA < -1 Or yyA >= 2500) Or bezdomA = "t" And (k = 13 Or k = 14)) _
                    Then
                    ' x1 is reused for the angular distance, folded into 0 to 180. For example,
                    ' 350 becomes 10.
                    x1 = Math.Abs(sA(k) - parab(ii))
                    If x1 > 180 Then x1 = 360 - x1
                    ok = 0
                    For ll = 0 To 6
                        ' Tests multiples of 30 with an open 1-degree window. For example, x1 =
                        ' 119.5 matches ll = 4, while exactly 121 matches nothing.
                        If x1 > 30 * ll - 1 And x1 < 30 * ll + 1 Then
                            hSize(9.0!)
                            hName("Astrolog1")
                            ' ok briefly holds the column position. It is then set to 1 as the
                            ' "aspect found" flag that the dash test below reads.
                            ok = 45.7 + on2 * jj + (on2 - 2.79) / 2
                            If kolAsp Then
                                If ll = 0 Then
                                    barwa = Color.FromArgb(255, 255, 128)
                                ElseIf ll = 3 Or ll = 5 Or ll = 6 Then
                                    barwa = Color.FromArgb(255, 128, 128)
                                ElseIf ll = 1 Or ll = 2 Or ll = 4 Then
                                    barwa = Color.FromArgb(128, 255, 128)
                                Else : barwa = Color.LightGray
                                End If
                                ' Cell background in drawing units: 7 per column unit horizontally
                                ' and 5.5 per row unit vertically, one column width wide.
                                hprostokatpelny(7 * ok - (332.01 / (17 - nn) + 4 + nn / 2) / 2, 5.5 * (ow - 1.1), _
                                                7 * ok - (332.01 / (17 - nn) + 4 + nn / 2) / 2 + 7 * on2, 5.5 * (ow + 1.1), graph)
                                barwa = Color.Black : fontStyl = FontStyle.Bold
                            Else : barwa1(ll + 1)
                            End If
                            hlocate(ow, ok)
                            hprint(Mid(kk, ll + 1, 1), graph)
                            ok = 1
                            barwa = atrament : fontStyl = FontStyle.Regular
                            Exit For
                        End If
                    Next ll
                    ' No multiple of 30 matched, so a dash marks the cell.
                    If ok = 0 Then
                        kredka(16)
                        hName("Arial")
                        hlocate(ow - 0.2, 45.4 + on2 * jj + (on2 - 2.79) / 2)
                        hprint("-", graph)
                    End If
                    jj = jj + 1
                End If
            Next k
        Next ii
        kredka(16)
        hline(1, 1, 1, 442, graph)
        hline(146, 1, 146, 442, graph)
        hline(246, 1, 246, 442, graph)
        hline(308, 1, 308, 442, graph)
        ' Draws one separator per visible point column, spaced 332.01 / (17 - nn) apart from x =
        ' 308.
        For ii = 1 To (17 - nn)
            hline(308 + 332.01 / (17 - nn) * ii, 1, 308 + 332.01 / (17 - nn) * ii, 442, graph)
        Next ii
        hline(1, 442, 640, 442, graph)
        hName("Arial")
        hSize(6.5!)
        hlocate(wiersz + 3.5, 2)
        hprint(copy, graph)
        ' On screen with orient set, the transform is cleared and the offset state in bmtx, bmty
        ' and trans is reset after drawing.
        If orient And Not drukuj Then
            graph.ResetTransform()
            bmtx = 0 : bmty = 0 : trans = False
        End If
        wloz = False
    End Sub

    ''' <summary>
    ''' Dispatches the aspect drawing for the current chart mode, using horoskop, lw, aw and typ to
    ''' choose the routines.
    ''' </summary>
    Public Sub aspklik(ByVal graph As Graphics)
        AktForm = 1
        ' szukanyAspekt runs for aspect-search, aspekty, persona and planetariusz charts, and for
        ' modes "s" and "l".
        If Left(horoskop, 7) = "szukAsp" Or horoskop = "aspekty" Or horoskop = "persona" _
            Or lw = "s" Or lw = "l" Or horoskop = "planetariusz" Then
            szukanyAspekt(graph)
        End If
        If lw = "t" Or lw = "s" Or lw = "l" Or horoskop = "planetariusz" Or horoskop = "persona" Then
            badajZacme(graph)
            ' badajJałowy runs only for the odd values 1, 3, 5 and 7.
            If jałowy = 1 Or jałowy = 3 Or jałowy = 5 Or jałowy = 7 Then badajJałowy(graph)
            If typ = 1 Then
                If planetarna = 1 Then godzplan(graph)
                badajUkłady(graph)
            End If
        Else
            If typ = 1 Then
                ' And binds tighter than Or, so the aw test applies only to mode "o". Modes "h"
                ' and "j" always take this branch.
                If lw = "h" Or lw = "j" Or lw = "o" And (aw = "1" Or aw = "4" Or aw = "5") Then
                    badajUkłady(graph)
                    If ved Then wykreslAyanamse(graph)
                ElseIf lw <> "%" And lw <> "k" And horoskop <> "kontaktzegar" Then
                    badajZacme(graph)
                    If jałowy = 1 Or jałowy = 3 Or jałowy = 5 Or jałowy = 7 Then badajJałowy(graph)
                    ' godzplan is skipped for mode "o", and for mode "r" when daneImie starts with
                    ' "Progresje".
                    If planetarna = 1 And Not (lw = "o" _
                            Or lw = "r" And Left(daneImie, 9) = "Progresje") Then godzplan(graph)
                    badajUkłady(graph)
                    If horoskop = "radix" And sygnif = 1 And bezdom1 <> "t" Then
                        ' aspekty() is called before SygnifikatoryZdrowia, and only for a radix
                        ' chart with sygnif = 1 and houses in use.
                        aspekty() : SygnifikatoryZdrowia(graph)
                    End If
                    If (horoskop = "radix" Or horoskop = "horefemer") And OOB Then planetyOOB(graph)
                End If
            End If
        End If
    End Sub

End Module
