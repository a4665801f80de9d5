' Draws one chart panel for an aspect figure: a zodiac ring with sign glyphs and house cusps, then
' the figure's member bodies with their glyphs and connecting lines, then a title naming the
' figure. Panel slot l1 and page counter li pick which form and which grid cell it lands on; when
' l1 passes 12 the page advances and drawing stops unless that page is the one wanted (gFlag).
' Geometry is kept in units 15 times the drawing units and divided by 15 at each drawing call, or
' by 82.5 and 105 to get hlocate text rows and columns. The routine reads and sets module-wide
' state (fig, l, l0, s1, av, ja, ka, wyraz and the pen settings), so the caller must fill the
' figure data before calling.
Partial Module Proced
    Public Sub figkolko(ByVal graph As Graphics)
        Dim f(18) As Integer
        Dim i, k, j, oa, ob As Integer
        Dim ia, ib, ix As Double
        kredka(16)
        hgruba(1)
        ' And binds tighter than Or, so drawing happens only when odkryj is non-empty and either
        ' li equals gFlag-1 or l1 has run past 12.
        If Not (odkryj = "" Or li <> gFlag - 1 And l1 < 13) Then
            ' Twelve slots fill one page; slot 13 wraps to slot 1 of the next page, which is drawn
            ' only if it is the requested page, otherwise the continuation menu item is shown.
            If l1 > 12 Then
                li = li + 1 : l1 = l1 - 12
                If gFlag <> li + 1 Then
                    frmAstrolog.mnuKontynuacja.Visible = True
                    Exit Sub
                ElseIf gFlag = li + 1 Then
                    frmAstrolog.mnuKontynuacja.Visible = False
                End If
            End If
            ' A true comparison is -1 here, so slots form a 3x2 grid: l1=5 gives
            ' m0=1800+3000*(5-1-3)=4800 and n0=2000+3300=5300. Slots 7-12 use the same grid on
            ' form 3 (landscape on screen) or form 2, the latter 300 units higher.
            If l1 < 7 Then
                AktForm = 1 : m0 = 1800 + 3000 * (l1 - 1 + 3 * (l1 > 3)) : n0 = 2000 - 3300 * (l1 > 3)
            ElseIf orient And drukuj = False Then
                AktForm = 3 : m0 = 1800 + 3000 * (l1 - 7 + 3 * (l1 > 9)) : n0 = 2000 - 3300 * (l1 > 9)
            Else
                AktForm = 2 : m0 = 1800 + 3000 * (l1 - 7 + 3 * (l1 > 9)) : n0 = 1700 - 3300 * (l1 > 9)
            End If
            ' Ring radii: o1 outer edge, o2 inner edge, o3 their midpoint (1173.5) for sign
            ' glyphs, o4 the inner circle that carries the figure's lines.
            hSize(9) : hName("Astrolog1") : o1 = 1291 : o2 = 1056 : o3 = (o1 + o2) / 2 : o4 = 360
            ' ia is the sign index two before the ascendant's, wrapped to 0..11, and xd is the
            ' ascendant's offset inside its sign; xasc=100 gives ia=1, xd=10.
            xasc = xx1(1) : ia = Int(xasc / 30) - 2 : ia = ia - 12 * Int(ia / 12) : xd = xasc - 30 * Int(xasc / 30)
            xd = xd - 360 * Int(xd / 360)
            ' Twelve sign boundary ticks between o1 and o2, turned by xd so the ascendant's sign
            ' lines up with the house frame.
            For i = 30 To 360 Step 30
                m1 = m0 + fnx(o1, i + xd) : n1 = n0 + fny(o1, i + xd)
                m2 = m0 + fnx(o2, i + xd) : n2 = n0 + fny(o2, i + xd)
                hline(m1 / 15, n1 / 15, m2 / 15, n2 / 15, graph)
            Next i
            For i = 1 To 12
                ' House cusps are skipped only when bezdom1 is "t" and lw is not "w".
                If bezdom1 <> "t" Or lw = "w" Then
                    qa(i) = x(i) - 360 * Int(qa(i) / 360) - xasc + 90 : m4 = m0 - fnx(o4, qa(i)) : n4 = n0 + fny(o4, qa(i))
                    m3 = m0 - fnx(o2, qa(i)) : n3 = n0 + fny(o2, qa(i))
                    ' True is -1, so cusps 1 and 7 get colour 12, cusps 4 and 10 get colour 13,
                    ' the others 16.
                    kredka(16 + 4 * (i = 1 Or i = 7) + 3 * (i = 4 Or i = 10))
                    hline(m3 / 15, n3 / 15, m4 / 15, n4 / 15, graph)
                End If
                ' Each glyph sits at the middle (15 degrees) of its sign sector on the o3 radius.
                mx = m0 - fnx(o3, 15 - xd + 30 * i) : ny = n0 + fny(o3, 15 - xd + 30 * i)
                hlocate(ny / 82.5, mx / 105)
                ' ia+i runs 1..23 and anything from 13 up loses 12, so ib stays 1..12; ia=1, i=12
                ' gives 13, then 1.
                fontStyl = FontStyle.Regular : ib = ia + i - 12 * Int((ia + i) / 13) : kredka(9)
                hprint(Mid(zzod, CByte(ib), 1), graph)
            Next i
            kredka(16) : okrag(m0 / 15, n0 / 15, CSng(o1 / 15), atrament, graph) : okrag(m0 / 15, n0 / 15, CSng(o2 / 15), atrament, graph)
            ' ix turns longitudes so the ascendant is placed at 90 degrees on the drawing angle.
            okrag(m0 / 15, n0 / 15, CSng(o4 / 15), atrament, graph) : ix = 90 - xasc : sk = s1(2) - s1(1)
            sk = sk - 360 * Int(sk / 360)
            For i = 1 To 18
                ' f(i) marks whether body i is one of the l members listed in fig.
                f(i) = 0
                For k = 1 To l
                    If fig(k) = i Then f(i) = 1 : Exit For
                Next k
                hSize(9) : hName("Astrolog1") : mx = m0 - fnx(o2, ix + s1(i)) : ny = n0 + fny(o2, ix + s1(i))
                If f(i) = 1 Then barwa2(i) : okrag(mx / 15, ny / 15, 0.5333333333333333, atrament, graph)
                ja(i) = 0
' Label ring ja(i) starts at 0 and rises whenever an earlier member on the same ring lies closer
' than 11+2*ja(i) degrees, the second test catching pairs across 0/360 (359 and 2 differ by 357 >
' 349); GoTo restarts the scan so every earlier body is rechecked against the new ring.
ab1:            For k = 1 To i - 1
                    oa = 11 + 2 * ja(i) : ob = 360 - oa
                    If f(i) = 1 And f(k) = 1 And ((Math.Abs(s1(i) - s1(k)) < oa And ja(i) = ja(k)) Or (Math.Abs(s1(i) - s1(k)) > ob And ja(i) = ja(k))) Then
                        ja(i) = ja(i) + 1 : GoTo ab1
                    End If
                Next k
                ' Each ring level pulls the label 180 units further inward; the -80 and -100
                ' offsets shift the text anchor. This is computed for every body but used only for
                ' members.
                mx = m0 - 80 - fnx(o2 - 120 - 180 * ja(i), ix + s1(i)) : ny = n0 - 100 + fny(o2 - 120 - 180 * ja(i), ix + s1(i))
                If f(i) = 1 Then
                    barwa2(i) : hlocate(ny / 82.5 + 1.2, mx / 105 + 0.7) : hprint(Mid(pla, i, 1), graph) : mi = m0 - fnx(o4, ix + s1(i)) : ni = n0 + fny(o4, ix + s1(i))
                    ' Figure lines are drawn two units thick and the pen is reset to 1 after the
                    ' loop.
                    grubosc = 2
                    For j = 1 To l
                        mj = m0 - fnx(o4, ix + s1(fig(j))) : nj = n0 + fny(o4, ix + s1(fig(j)))
                        ' A line to another member is drawn only when their aspect code av is one
                        ' that the figure type l0 uses; code 1 is always drawn in colour 14, the
                        ' rest in 10 or 12.
                        If av(i, fig(j)) = 1 Then
                            kredka(14) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 3 And (l0 = 4 Or l0 = 5 Or l0 > 7 And l0 < 14) Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 4 And (l0 = 6 Or l0 = 7 Or l0 = 14 Or l0 = 15) Then
                            kredka(12) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 5 And (l0 = 3 Or l0 > 9 And l0 < 15) Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 6 And (l0 = 8 Or l0 = 9 Or l0 = 14) Then
                            kredka(12) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 7 And (l0 = 2 Or l0 = 5 Or l0 = 6 Or l0 = 7 Or l0 = 9 Or l0 > 10 And l0 < 14 Or l0 = 24) Then
                            kredka(12) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 8 And l0 = 18 Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 9 And (l0 = 16 Or l0 = 17 Or l0 = 18 Or l0 = 22) Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 11 And (l0 = 16 Or l0 = 17 Or l0 = 22) Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 13 And l0 = 24 Then
                            kredka(12) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 14 And (l0 = 19 Or l0 = 20 Or l0 = 21 Or l0 = 23) Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 15 And (l0 = 15 Or l0 = 24) Then
                            kredka(12) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 16 And (l0 = 19 Or l0 = 21) Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 17 And l0 = 20 Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        ElseIf av(i, fig(j)) = 18 And l0 = 19 Then
                            kredka(10) : hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                        End If
                    Next j : grubosc = 1
                    ' From the third body on, a positive ka(i) adds a small letter offset from
                    ' character 81 beside the label.
                    If i > 2 And ka(i) > 0 Then
                        num = Chr(81 + ka(i)) : hlocate((ny + 220) / 82.5, (mx + 220) / 105) : kredka(12)
                        hName("Arial") : hSize(4.5) : hprint(num, graph)
                    End If
                    barwa2(i) : okrag(mi / 15, ni / 15, 1, atrament, graph)
                End If
            Next i
            ' l0 outside 1..24 leaves wyraz holding whatever it held before.
            kredka(16) : hName("Arial") : hSize(9.75)
            If l0 = 1 Then
                wyraz = "Stella"
            ElseIf l0 = 2 Then
                wyraz = "Wachlarz"
            ElseIf l0 = 3 Then
                wyraz = "Wielki trygon"
            ElseIf l0 = 4 Then
                wyraz = "Wielki sekstyl"
            ElseIf l0 = 5 Then
                wyraz = "Trapez"
            ElseIf l0 = 6 Then
                wyraz = "Krzyż"
            ElseIf l0 = 7 Then
                wyraz = "Półkrzyż"
            ElseIf l0 = 8 Then
                wyraz = "Palec Boży"
            ElseIf l0 = 9 Then
                wyraz = "Bumerang"
            ElseIf l0 = 10 Then
                wyraz = "Bisekstyl"
            ElseIf l0 = 11 Then
                wyraz = "Trójkąt syntetyczny"
            ElseIf l0 = 12 Then
                wyraz = "Latawiec"
            ElseIf l0 = 13 Then
                wyraz = "Mistyczny prostokąt"
            ElseIf l0 = 14 Then
                wyraz = "Trójkąt dynamiczny"
            ElseIf l0 = 15 Then
                wyraz = "Palec diabła"
            ElseIf l0 = 16 Then
                wyraz = "Trójkąt twórczy"
            ElseIf l0 = 17 Then
                wyraz = "Statek"
            ElseIf l0 = 18 Then
                wyraz = "Łódź"
            ElseIf l0 = 19 Then
                wyraz = "Pudło"
            ElseIf l0 = 20 Then
                wyraz = "Pętla"
            ElseIf l0 = 21 Then
                wyraz = "Zamek"
            ElseIf l0 = 22 Then
                wyraz = "Wieniec"
            ElseIf l0 = 23 Then
                wyraz = "Klatka"
            ElseIf l0 = 24 Then
                wyraz = "Twardy prostokąt"
            End If
            ' Signs are numbered 1..12 from s1/30+1; the three bodies must fall in signs of one
            ' group of four apart (1,5,9 and so on), otherwise " rozłączny" is appended.
            ' Longitudes 10, 130, 250 give signs 1, 5, 9 and no suffix.
            If l0 = 3 Then
                x1 = Int(s1(fig(1)) / 30 + 1) : y1 = Int(s1(fig(2)) / 30 + 1) : z1 = Int(s1(fig(3)) / 30 + 1)
                If ((x1 = 1 Or x1 = 5 Or x1 = 9) And (y1 = 1 Or y1 = 5 Or y1 = 9) And (z1 = 1 Or z1 = 5 Or z1 = 9)) Or
                    ((x1 = 2 Or x1 = 6 Or x1 = 10) And (y1 = 2 Or y1 = 6 Or y1 = 10) And (z1 = 2 Or z1 = 6 Or z1 = 10)) Or
                    ((x1 = 3 Or x1 = 7 Or x1 = 11) And (y1 = 3 Or y1 = 7 Or y1 = 11) And (z1 = 3 Or z1 = 7 Or z1 = 11)) Or
                    ((x1 = 4 Or x1 = 8 Or x1 = 12) And (y1 = 4 Or y1 = 8 Or y1 = 12) And (z1 = 4 Or z1 = 8 Or z1 = 12)) Then
                Else
                    wyraz = wyraz & " rozłączny"
                End If
            ElseIf l0 = 4 Then
                ' All six bodies must be in odd-numbered signs or all in even-numbered signs to
                ' avoid the suffix.
                x1 = Int(s1(fig(1)) / 30 + 1) : y1 = Int(s1(fig(2)) / 30 + 1) : z1 = Int(s1(fig(3)) / 30 + 1)
                x2 = Int(s1(fig(4)) / 30 + 1) : y2 = Int(s1(fig(5)) / 30 + 1) : z2 = Int(s1(fig(6)) / 30 + 1)
                If (x1 Mod 2 = 1 And y1 Mod 2 = 1 And z1 Mod 2 = 1 And x2 Mod 2 = 1 And y2 Mod 2 = 1 And z2 Mod 2 = 1) Or _
            (x1 Mod 2 = 0 And y1 Mod 2 = 0 And z1 Mod 2 = 0 And x2 Mod 2 = 0 And y2 Mod 2 = 0 And z2 Mod 2 = 0) Then
                Else
                    wyraz = wyraz & " rozłączny"
                End If
            ElseIf l0 = 6 Then
                ' The four bodies must share sign groups three apart (1,4,7,10 and so on).
                x1 = Int(s1(fig(1)) / 30 + 1) : y1 = Int(s1(fig(2)) / 30 + 1)
                x2 = Int(s1(fig(3)) / 30 + 1) : y2 = Int(s1(fig(4)) / 30 + 1)
                If ((x1 = 1 Or x1 = 4 Or x1 = 7 Or x1 = 10) And (y1 = 1 Or y1 = 4 Or y1 = 7 Or y1 = 10) And _
                    (x2 = 1 Or x2 = 4 Or x2 = 7 Or x2 = 10) And (y2 = 1 Or y2 = 4 Or y2 = 7 Or y2 = 10)) Or _
            ((x1 = 2 Or x1 = 5 Or x1 = 8 Or x1 = 11) And (y1 = 2 Or y1 = 5 Or y1 = 8 Or y1 = 11) And _
                    (x2 = 2 Or x2 = 5 Or x2 = 8 Or x2 = 11) And (y2 = 2 Or y2 = 5 Or y2 = 8 Or y2 = 11)) Or _
            ((x1 = 3 Or x1 = 6 Or x1 = 9 Or x1 = 12) And (y1 = 3 Or y1 = 6 Or y1 = 9 Or y1 = 12) And _
                    (x2 = 3 Or x2 = 6 Or x2 = 9 Or x2 = 12) And (y2 = 3 Or y2 = 6 Or y2 = 9 Or y2 = 12)) Then
                Else
                    wyraz = wyraz & " rozłączny"
                End If
            ElseIf l0 = 7 Then
                ' Same three-apart grouping rule as the case above, applied to three bodies.
                x1 = Int(s1(fig(1)) / 30 + 1) : y1 = Int(s1(fig(2)) / 30 + 1) : z1 = Int(s1(fig(3)) / 30 + 1)
                If ((x1 = 1 Or x1 = 4 Or x1 = 7 Or x1 = 10) And (y1 = 1 Or y1 = 4 Or y1 = 7 Or y1 = 10) And (z1 = 1 Or z1 = 4 Or z1 = 7 Or z1 = 10)) Or _
                    ((x1 = 2 Or x1 = 5 Or x1 = 8 Or x1 = 11) And (y1 = 2 Or y1 = 5 Or y1 = 8 Or y1 = 11) And (z1 = 2 Or z1 = 5 Or z1 = 8 Or z1 = 11)) Or _
                    ((x1 = 3 Or x1 = 6 Or x1 = 9 Or x1 = 12) And (y1 = 3 Or y1 = 6 Or y1 = 9 Or y1 = 12) And (z1 = 3 Or z1 = 6 Or z1 = 9 Or z1 = 12)) Then
                Else
                    wyraz = wyraz & " rozłączny"
                End If
            End If
            ' Title row is 42 for the upper grid row and 2 for the lower; the column centres the
            ' text under the slot (l1=5 gives 47-Len/2) and moves 2 further right when the suffix
            ' is present, because the comparison yields -1. Form 2 sits 3 rows higher, matching
            ' its n0.
            If AktForm = 1 Then
                hlocate(42 - 40 * (l1 > 3), 18 + 29 * (l1 - 1 + 3 * (l1 > 3)) - Len(wyraz) / 2 - 2 * (Right(wyraz, 9) = "rozłączny"))
            ElseIf AktForm = 2 Then
                hlocate(39 - 40 * (l1 > 9), 18 + 29 * (l1 - 7 + 3 * (l1 > 9)) - Len(wyraz) / 2 - 2 * (Right(wyraz, 9) = "rozłączny"))
            ElseIf AktForm = 3 Then
                hlocate(42 - 40 * (l1 > 9), 18 + 29 * (l1 - 7 + 3 * (l1 > 9)) - Len(wyraz) / 2 - 2 * (Right(wyraz, 9) = "rozłączny"))
            End If
            hprint(wyraz, graph)
        End If
    End Sub
End Module
