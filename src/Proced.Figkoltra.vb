' Draws one numbered figure lp as a circular chart panel onto the given Graphics through the
' module's hlocate, hprint, hline and okrag helpers, with twelve panels to a page. The first panel
' of a page also prints the page header: a title, a person or a date, an inflected count of all lz
' figures and the range of figures on this page. Each panel draws the sign ring rotated by xasc,
' the house cusps, the planets of figrad(lp) on the inner ring and those of figtra(lp) on the
' outer ring, then the aspect lines that the figure type ltra(lp) allows. The figure name is
' printed under the panel, bold when the figst flags and ufp or wyrazOpt agree. The last panel of
' a page sets the Continue and Back menu items, odkryj and gFlag for paging.
Option Strict Off
Option Explicit On

Imports System.Drawing.Text

Partial Module Proced

    Public Sub figkoltra(ByVal lp As Short, ByVal graph As Graphics)
        Dim zrkrad As Single
        Dim nr, str2 As Short
        Dim okn, okp As Short
        Dim figst0, figst1, figst2 As Short
        Dim kat5r As Double
        Dim floStr1 As Single
        ' The header is drawn only on the first slot of a page (lp = 1, 13, 25, …), and only when
        ' gFlag is 2 or zmianaRozmiaru is set; the paging code at the end sets gFlag to False,
        ' which fails the gFlag = 2 test.
        If (gFlag = 2 Or zmianaRozmiaru) And (lp Mod 12 = 1) Then
            AktForm = 1
            hSize(10.0!)
            hName("Arial")
            hSize(9.0!)
            podglowka(graph)

            ' CShort of True is -1, so when orient And Not drukuj is True the column becomes 34 +
            ' 43 = 77 and the header moves right; otherwise it stays at 34. The same pattern
            ' shifts every header column below.
            hlocate(1.0R, 34 - 43 * CShort(orient And Not drukuj))

            wstawLogo(graph)
            If horoskop = "partner" Then
                hprint("F I G U R Y   P O R Ó W N A W C Z E", graph)
            Else
                hprint("F I G U R Y   T R A N Z Y T O W E", graph)
            End If

            hlocate(4.0R, 34 - 43 * CShort(orient And Not drukuj))
            ' When horoskop ends in "Tra" and lw is "k", the date from datybiez is printed at
            ' column 38 instead of a name; partner charts print no name here.
            If lw = "k" And Right(horoskop, 3) = "Tra" Then
                hlocate(4.0R, 38 - 43 * CShort(orient And Not drukuj))
                datybiez()
                hprint(databiez, graph)
            Else
                If horoskop <> "partner" Then
                    If osobaA1 <> vbNullString Then
                        hprint(osobaA1, graph)
                    Else
                        ' With no osobaA1, osobaA2 and osobaA3 go on two lines: the empty hprint
                        ' advances the row, and hlocate reuses the current row wiersz to restore
                        ' the column.
                        hprint(osobaA2, graph)
                        hprint("", graph)
                        hlocate(wiersz, 34 - 43 * CShort(orient And Not drukuj))
                        hprint(osobaA3, graph)
                    End If
                End If
            End If

            hSize(9.0!)

            hlocate(1.0R, 73 - 80 * CShort(orient And Not drukuj))

            ' Polish plural: 1 takes "figura"; a last digit of 2 to 4 takes "figury" unless the
            ' last two digits are 12 to 14; everything else takes "figur". lz - 10 * Int(lz / 10)
            ' is the last digit, so lz = 22 gives "figury" and lz = 12 gives "figur".
            If lz = 1 Then
                hprint(Str(lz) & " figura planetarna", graph)
            ElseIf ((lz - 10 * Int(lz / 10)) = 2 Or (lz - 10 * Int(lz / 10)) = 3 Or (lz - 10 * Int(lz / 10)) = 4) And Not ((lz - 100 * Int(lz / 100)) >= 12 And (lz - 100 * Int(lz / 100)) <= 14) Then
                hprint(Str(lz) & " figury planetarne", graph)
            Else
                hprint(Str(lz) & " figur planetarnych", graph)
            End If

            hlocate(4.0R, 77 - 80 * CShort(orient And Not drukuj))
            ' The range ends at lz when fewer than twelve figures remain, and otherwise at lp +
            ' 11. With lp = 13 and lz = 20 this prints "figury 13 - 20"; with lp = 1 and lz = 30
            ' it prints "figury 1 - 12".
            If lp = lz Then
                hprint("figura" & Str(lp), graph)
            Else
                If lp + 12 > lz Then
                    hprint("figury" & Str(lp) & " -" & Str(lz), graph)
                Else
                    hprint("figury" & Str(lp) & " -" & Str(lp + 11), graph)
                End If
            End If

            ' odkryj is cleared at the start of each page and set back to "figtra" by the paging
            ' code at the end whenever a menu item is shown.
            odkryj = ""
        End If
        ' rysunki figur kolowych

        If lp Mod 12 - 12 * CShort(lp Mod 12 = 0) < 7 Then

            ' lp Mod 12 - 12 * CShort(lp Mod 12 = 0) maps lp to its slot 1..12 on the page (lp =
            ' 24 gives 0 + 12 = 12). Slots 1–3 form a top row at m0 = 1800, 4800 and 7800. Slots
            ' 4–6 get -3 added to their index, so they reuse those columns, with n0 = 2000 + 3300
            ' = 5300.
            AktForm = 1
            m0 = 1800 + 3000 * (lp Mod 12 - 12 * CShort(lp Mod 12 = 0) - 1 + 3 * CShort(lp Mod 12 - 12 * CShort(lp Mod 12 = 0) > 3))
            n0 = 2000 - 3300 * CShort(lp Mod 12 - 12 * CShort(lp Mod 12 = 0) > 3)
        Else

            ' Slots 7–12 are laid out the same way, with 7–9 on the top row and 10–12 below. When
            ' orient And Not drukuj is True they use form 3 with an n0 base of 2000; otherwise
            ' they use form 2 with a base of 1700. AktForm later picks the matching name position.
            If orient And Not drukuj Then
                AktForm = 3
                m0 = 1800 + 3000 * (lp Mod 12 - 12 * CShort(lp Mod 12 = 0) - 7 + 3 * CShort(lp Mod 12 - 12 * CShort(lp Mod 12 = 0) > 9))
                n0 = 2000 - 3300 * CShort(lp Mod 12 - 12 * CShort(lp Mod 12 = 0) > 9)
            Else
                AktForm = 2
                m0 = 1800 + 3000 * (lp Mod 12 - 12 * CShort(lp Mod 12 = 0) - 7 + 3 * CShort(lp Mod 12 - 12 * CShort(lp Mod 12 = 0) > 9))
                n0 = 1700 - 3300 * CShort(lp Mod 12 - 12 * CShort(lp Mod 12 = 0) > 9)
            End If
        End If

        hSize(9.0!)

        hName("Astrolog1")

        kredka(16)
        hgruba(0)
        ' Ring radii are in the same units as m0 and n0, and everything is divided by 15 for
        ' drawing. Transit glyphs stack outward from o0, o1 and o2 bound the sign ring, o3 is its
        ' mid-line (938.5) for the sign glyphs, and o4 is the inner circle where the figrad aspect
        ' lines end.
        o0 = 1336
        o1 = 1056
        o2 = 821
        o3 = (o1 + o2) / 2
        o4 = 360

        ' Without houses (bezdomA = "t") there is no rotation. floStr1 becomes an index 0..11, two
        ' below the sign index of xasc, and xd is xasc's offset within its 30-degree sign. For
        ' example, xasc = 45 gives floStr1 = -1 - 12 * Int(-1 / 12) = 11 and xd = 15.
        If bezdomA <> "t" Then xasc = xA(1) Else xasc = 0
        floStr1 = Int(xasc / 30) - 2
        floStr1 = floStr1 - 12 * Int(floStr1 / 12)

        xd = xasc - 30 * Int(xasc / 30)
        xd = xd - 360 * Int(xd / 360)

        ' Twelve sign dividers run between o1 and o2, offset by xd so that the boundaries follow
        ' the rotation.
        For nr = 30 To 360 Step 30
            m1 = m0 + fnx(o1, nr + xd)
            n1 = n0 + fny(o1, nr + xd)
            m2 = m0 + fnx(o2, nr + xd)
            n2 = n0 + fny(o2, nr + xd)

            hline(m1 / 15, n1 / 15, m2 / 15, n2 / 15, graph)
        Next nr

        ' oœ osielacyjna i obroty
        For nr = 1 To 12
            ' House cusp lines from o4 to o2 are drawn only when houses exist. Each True term adds
            ' -1 times its weight, so kredka gets 16 - 4 = 12 for cusps 1 and 7, 16 - 3 = 13 for
            ' cusps 4 and 10, and 16 for the rest.
            If bezdomA <> "t" Then
                qa(nr) = xA(nr) - 360 * Int(qa(nr) / 360) - xasc + 90
                m4 = m0 - fnx(o4, qa(nr))
                n4 = n0 + fny(o4, qa(nr))
                m3 = m0 - fnx(o2, qa(nr))
                n3 = n0 + fny(o2, qa(nr))
                kredka(16 + 4 * CShort(nr = 1 Or nr = 7) + 3 * CShort(nr = 4 Or nr = 10))
                hline(m3 / 15, n3 / 15, m4 / 15, n4 / 15, graph)
            End If
            ' Each sign glyph sits on radius o3 in the middle of its 30-degree sector; 600 / 40 is
            ' 15, the same half-sector offset used for ny.
            mx = m0 - fnx(o3, 600 / 40 - xd + 30 * nr)
            ny = n0 + fny(o3, 15 - xd + 30 * nr)
            hlocate(ny / 82.5, mx / 105)

            fontStyl = FontStyle.Regular

            ' floStr1 + nr lies in 1..23, and zrkrad wraps it into 1..12: sums up to 12 stay,
            ' while 13..23 lose 12. With floStr1 = 11, nr = 1 gives 12 and nr = 2 gives 1, so each
            ' sector selects one character of zzod.
            zrkrad = floStr1 + nr - 12 * Int((floStr1 + nr) / 13)
            kredka(CShort(9))
            hprint(Mid(zzod, CByte(zrkrad), 1), graph)
        Next nr

        kredka(CShort(16))
        okrag(m0 / 15, n0 / 15, o1 / 15, atrament, graph)
        okrag(m0 / 15, n0 / 15, o2 / 15, atrament, graph)
        okrag(m0 / 15, n0 / 15, o4 / 15, atrament, graph)
        ' kat5r turns a longitude into a drawing angle relative to xasc; every planet below is
        ' drawn at kat5r plus its longitude.
        kat5r = 90 - xasc
        '**********************************************************
        ' pozycja radykow
        '**********************************************************

        sk = sA(2) - sA(1)
        ' sk is brought into 0..360 by subtracting whole turns.
        sk = sk - 360 * Int(sk / 360)

        ' figrad(lp) holds two-character codes back to back, so its length over 2 is the planet
        ' count. Each code, converted to ik1 under Option Strict Off, indexes sA, ja, pla and the
        ' aspect tables. ja(ik1) is the glyph stacking level and is reset to 0 before the overlap
        ' check.
        For nr = 1 To Len(figrad(lp)) / 2
            ik1 = Mid(figrad(lp), 2 * nr - 1, 2)
            ja(ik1) = 0

            hSize(9.0!)
            hName("Astrolog1")

            mx = m0 - fnx(o2, kat5r + sA(ik1))
            ny = n0 + fny(o2, kat5r + sA(ik1))

            barwa2(ik1)
            ' A small marker on ring o2 shows the planet's exact position; the glyph itself may be
            ' moved inward by its stacking level.
            okrag(mx / 15, ny / 15, 8 / 15, atrament, graph)

            ' This loop checks each earlier planet of the figure on the same level. A clash is a
            ' gap under okn = 11 + 2 * level degrees, or over 360 - okn, which catches pairs
            ' across 0. On a clash the level rises and the whole scan restarts; it ends when a
            ' full pass finds no clash. Example: longitudes 100 and 105 at level 0 differ by 5 <
            ' 11, so the second planet moves to level 1 and then matches no level.
            Do
                For str2 = 1 To nr - 1
                    ik2 = Mid(figrad(lp), 2 * str2 - 1, 2)
                    okn = 11 + 2 * ja(ik1)
                    okp = 360 - okn
                    If (Math.Abs(sA(ik1) - sA(ik2)) < okn And ja(ik1) = ja(ik2)) Or Math.Abs(sA(ik1) - sA(ik2)) > okp And ja(ik1) = ja(ik2) Then
                        ja(ik1) = ja(ik1) + 1
                        Continue Do
                    End If
                Next str2
                Exit Do
            Loop

            ' Each level moves the glyph 160 units further inward from o2 - 120. The fixed -130
            ' and -90 offsets apply first, then dividing by 82.5 and 105 converts to a text row
            ' and column.
            mx = m0 - 1.3 * 100 - fnx(o2 - 1.2 * 100 - 160 * ja(ik1), kat5r + sA(ik1))
            ny = n0 - 90 + fny(o2 - 1.2 * 100 - 160 * ja(ik1), kat5r + sA(ik1))
            barwa2(ik1)
            hlocate(ny / 82.5 + 1.1, mx / 105 + 1.1)
            hprint(Mid(pla, ik1, 1), graph)
            mi = m0 - fnx(o4, kat5r + sA(ik1))
            ni = n0 + fny(o4, kat5r + sA(ik1))

            ' Aspect lines are drawn with Grubosc = 2, which is reset to 1 afterwards. A line
            ' joins two planets' points on ring o4 when avrad holds a code whose aspect the type
            ' ltra(lp) includes; code 1 is drawn for every type. kredka 14, 10 or 12 colours the
            ' line, and wyraz6 keeps the name of the last aspect matched.
            Grubosc = 2

            For str2 = 1 To Len(figrad(lp)) / 2
                ik2 = Mid(figrad(lp), 2 * str2 - 1, 2)
                mj = m0 - fnx(o4, kat5r + sA(ik2))
                nj = n0 + fny(o4, kat5r + sA(ik2))
                If avrad(ik1, ik2) = 1 Then
                    wyraz6 = "koniunkcja"
                    kredka(14)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 3 And (ltra(lp) = 4 Or ltra(lp) = 5 Or (ltra(lp) > 7 And ltra(lp) < 14)) Then
                    wyraz6 = "sekstyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 4 And (ltra(lp) = 6 Or ltra(lp) = 7 Or ltra(lp) = 14 Or ltra(lp) = 15) Then
                    wyraz6 = "kwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 5 And (ltra(lp) = 3 Or (ltra(lp) > 9 And ltra(lp) < 15)) Then
                    wyraz6 = "trygon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 6 And (ltra(lp) = 8 Or ltra(lp) = 9 Or ltra(lp) = 14) Then
                    wyraz6 = "kwinkunks"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 7 And (ltra(lp) = 2 Or ltra(lp) = 5 Or ltra(lp) = 6 Or ltra(lp) = 7 Or ltra(lp) = 9 Or (ltra(lp) > 10 And ltra(lp) < 14) Or ltra(lp) = 24) Then
                    wyraz6 = "opozycja"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 8 And ltra(lp) = 18 Then
                    wyraz6 = "decyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 9 And (ltra(lp) = 16 Or ltra(lp) = 17 Or ltra(lp) = 18 Or ltra(lp) = 22) Then
                    wyraz6 = "kwintyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 11 And (ltra(lp) = 16 Or ltra(lp) = 17 Or ltra(lp) = 22) Then
                    wyraz6 = "bikwintyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 14 And (ltra(lp) = 19 Or ltra(lp) = 20 Or ltra(lp) = 21 Or ltra(lp) = 23) Then
                    wyraz6 = "nonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 15 And (ltra(lp) = 15 Or ltra(lp) = 24) Then
                    wyraz6 = "półtorakwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 16 And (ltra(lp) = 19 Or ltra(lp) = 21) Then
                    wyraz6 = "półnonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 17 And ltra(lp) = 20 Then
                    wyraz6 = "binonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 18 And ltra(lp) = 19 Then
                    wyraz6 = "sentagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avrad(ik1, ik2) = 13 And ltra(lp) = 24 Then
                    wyraz6 = "półkwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                End If
            Next str2

            Grubosc = 1

            ' ik2 still holds the last code of figrad(lp) from the loop above, so only that pair
            ' is tested here; figst0 = lp later counts toward making the name bold.
            If pewuRad(ik1) And pewuRad(ik2) And ik1 <> ik2 And avrad(ik1, ik2) > 0 Then
                figst0 = lp
            End If
            ' kreska w miejsce planet retrogradalnych
            If ik1 > 2 And ka(ik1) > 0 Then
                num = Chr(81 + ka(ik1))
                hlocate((ny + 2.2 * 100) / 82.5, (mx + 2.2 * 100) / 105)
                kredka(12)
                hName("Arial")
                hSize(5.0!)
                hprint(num, graph)
            End If

            barwa2(ik1)
            ' This small dot marks the planet's aspect-line endpoint on ring o4.
            okrag(mi / 15, ni / 15, 1, atrament, graph)
        Next nr

        ' sk is recomputed the same way from s.
        sk = s(2) - s(1)
        sk = sk - 360 * Int(sk / 360)

        ' The transit pass repeats the radix steps with longitudes from s. Markers go on ring o1,
        ' glyphs stack outward from o0 - 120 by 160 per level, and aspect endpoints lie on ring o2
        ' instead of o4.
        For nr = 1 To Len(figtra(lp)) / 2
            ik1 = Mid(figtra(lp), 2 * nr - 1, 2)
            ja(ik1) = 0

            hSize(9.0!)
            hName("Astrolog1")

            mx = m0 - fnx(o1, kat5r + s(ik1))
            ny = n0 + fny(o1, kat5r + s(ik1))
            barwa2(ik1)
            okrag(mx / 15, ny / 15, 8 / 15, atrament, graph)

            ' This is the same overlap scan as above, but against the s longitudes of earlier
            ' figtra codes.
            Do
                For str2 = 1 To nr - 1
                    ik2 = Mid(figtra(lp), 2 * str2 - 1, 2)
                    okn = 11 + 2 * ja(ik1)
                    okp = 360 - okn
                    If (Math.Abs(s(ik1) - s(ik2)) < okn And ja(ik1) = ja(ik2)) Or Math.Abs(s(ik1) - s(ik2)) > okp And ja(ik1) = ja(ik2) Then
                        ja(ik1) = ja(ik1) + 1
                        Continue Do
                    End If
                Next str2
                Exit Do
            Loop

            mx = m0 - 1.3 * 100 - fnx(o0 - 1.2 * 100 + 160 * ja(ik1), kat5r + s(ik1))
            ny = n0 - 90 + fny(o0 - 1.2 * 100 + 160 * ja(ik1), kat5r + s(ik1))
            barwa2(ik1)
            hlocate(ny / 82.5 + 1.1, mx / 105 + 1.1)
            hprint(Mid(pla, ik1, 1), graph)
            mi = m0 - fnx(o2, kat5r + s(ik1))
            ni = n0 + fny(o2, kat5r + s(ik1))

            Grubosc = 2

            For str2 = 1 To Len(figtra(lp)) / 2
                ik2 = Mid(figtra(lp), 2 * str2 - 1, 2)

                mj = m0 - fnx(o2, kat5r + s(ik2))
                nj = n0 + fny(o2, kat5r + s(ik2))
                ' av supplies the aspects between figtra planets under the same code and type
                ' rules as avrad, so these lines are chords of ring o2.
                If av(ik1, ik2) = 1 Then
                    wyraz6 = "koniunkcja"
                    kredka(14)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 3 And (ltra(lp) = 4 Or ltra(lp) = 5 Or (ltra(lp) > 7 And ltra(lp) < 14)) Then
                    wyraz6 = "sekstyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 4 And (ltra(lp) = 6 Or ltra(lp) = 7 Or ltra(lp) = 14 Or ltra(lp) = 15) Then
                    wyraz6 = "kwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 5 And (ltra(lp) = 3 Or (ltra(lp) > 9 And ltra(lp) < 15)) Then
                    wyraz6 = "trygon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 6 And (ltra(lp) = 8 Or ltra(lp) = 9 Or ltra(lp) = 14) Then
                    wyraz6 = "kwinkunks"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 7 And (ltra(lp) = 2 Or ltra(lp) = 5 Or ltra(lp) = 6 Or ltra(lp) = 7 Or ltra(lp) = 9 Or (ltra(lp) > 10 And ltra(lp) < 14) Or ltra(lp) = 24) Then
                    wyraz6 = "opozycja"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 8 And ltra(lp) = 18 Then
                    wyraz6 = "decyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 9 And (ltra(lp) = 16 Or ltra(lp) = 17 Or ltra(lp) = 18 Or ltra(lp) = 22) Then
                    wyraz6 = "kwintyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 11 And (ltra(lp) = 16 Or ltra(lp) = 17 Or ltra(lp) = 22) Then
                    wyraz6 = "bikwintyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 14 And (ltra(lp) = 19 Or ltra(lp) = 20 Or ltra(lp) = 21 Or ltra(lp) = 23) Then
                    wyraz6 = "nonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 15 And (ltra(lp) = 15 Or ltra(lp) = 24) Then
                    wyraz6 = "półtorakwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 16 And (ltra(lp) = 19 Or ltra(lp) = 21) Then
                    wyraz6 = "półnonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 17 And ltra(lp) = 20 Then
                    wyraz6 = "binonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 18 And ltra(lp) = 19 Then
                    wyraz6 = "sentagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf av(ik1, ik2) = 13 And ltra(lp) = 24 Then
                    wyraz6 = "półkwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                End If
            Next str2

            Grubosc = 1

            ' As with figst0, ik2 here is the last code of figtra(lp) from the loop above.
            If pewuEfem(ik1) And pewuEfem(ik2) And ik1 <> ik2 And av(ik1, ik2) > 0 Then
                figst1 = lp
            End If

            If ik1 > 2 And ka(ik1) > 0 Then
                num = Chr(81 + ka(ik1))
                hlocate((ny + 2.2 * 100) / 82.5, (mx + 2.2 * 100) / 105)
                kredka(12)
                hName("Arial")
                hSize(5.0!)
                hprint(num, graph)
            End If

            barwa2(ik1)

            okrag(mi / 15, ni / 15, 1, atrament, graph)

            ' These lines run from each figtra planet's point on o2 to each figrad planet's point
            ' on o4, using avtra with the same code and type rules.
            Grubosc = 2

            For str2 = 1 To Len(figrad(lp)) / 2
                ik2 = Mid(figrad(lp), 2 * str2 - 1, 2)

                mj = m0 - fnx(o4, kat5r + sA(ik2))
                nj = n0 + fny(o4, kat5r + sA(ik2))
                If avtra(ik1, ik2) = 1 Then
                    wyraz6 = "koniunkcja"
                    kredka(14)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 3 And (ltra(lp) = 4 Or ltra(lp) = 5 Or (ltra(lp) > 7 And ltra(lp) < 14)) Then
                    wyraz6 = "sekstyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 4 And (ltra(lp) = 6 Or ltra(lp) = 7 Or ltra(lp) = 14 Or ltra(lp) = 15) Then
                    wyraz6 = "kwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 5 And (ltra(lp) = 3 Or (ltra(lp) > 9 And ltra(lp) < 15)) Then
                    wyraz6 = "trygon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 6 And (ltra(lp) = 8 Or ltra(lp) = 9 Or ltra(lp) = 14) Then
                    wyraz6 = "kwinkunks"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 7 And (ltra(lp) = 2 Or ltra(lp) = 5 Or ltra(lp) = 6 Or ltra(lp) = 7 Or ltra(lp) = 9 Or (ltra(lp) > 10 And ltra(lp) < 14) Or ltra(lp) = 24) Then
                    wyraz6 = "opozycja"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 8 And ltra(lp) = 18 Then
                    wyraz6 = "decyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 9 And (ltra(lp) = 16 Or ltra(lp) = 17 Or ltra(lp) = 18 Or ltra(lp) = 22) Then
                    wyraz6 = "kwintyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 11 And (ltra(lp) = 16 Or ltra(lp) = 17 Or ltra(lp) = 22) Then
                    wyraz6 = "bikwintyl"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 14 And (ltra(lp) = 19 Or ltra(lp) = 20 Or ltra(lp) = 21 Or ltra(lp) = 23) Then
                    wyraz6 = "nonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 15 And (ltra(lp) = 15 Or ltra(lp) = 24) Then
                    wyraz6 = "półtorakwadrtura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 16 And (ltra(lp) = 19 Or ltra(lp) = 21) Then
                    wyraz6 = "półnonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 17 And ltra(lp) = 20 Then
                    wyraz6 = "binonagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 18 And ltra(lp) = 19 Then
                    wyraz6 = "sentagon"
                    kredka(10)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                ElseIf avtra(ik1, ik2) = 13 And ltra(lp) = 24 Then
                    wyraz6 = "półkwadratura"
                    kredka(12)
                    hline(mi / 15, ni / 15, mj / 15, nj / 15, graph)
                End If
            Next str2
        Next nr

        Grubosc = 1

        ' After both loops ik1 is the last figtra code and ik2 the last figrad code, so figst2
        ' reflects only that pair.
        If pewuEfem(ik1) And pewuRad(ik2) And avtra(ik1, ik2) > 0 Then
            figst2 = lp
        End If

        kredka(16)
        hName("Arial")
        hSize(9.75!)
        ' li is the slot 1..12 again, and the name is centred under its panel by subtracting half
        ' its length from the column. For li = 5 in form 1, the row is 42 + 40 = 82 and the column
        ' is 18 + 29 * (5 - 1 - 3) = 47, less half the length.
        li = lp Mod 12 - 12 * CShort(lp Mod 12 = 0)
        If AktForm = 1 Then
            hlocate(42 - 40 * CShort(li > 3), 18 + 29 * (li - 1 + 3 * CShort(li > 3)) - Len(figpla(lp)) / 2)
        ElseIf AktForm = 2 Then
            hlocate(39 - 40 * CShort(li > 9), 18 + 29 * (li - 7 + 3 * CShort(li > 9)) - Len(figpla(lp)) / 2)
        ElseIf AktForm = 3 Then
            hlocate(42 - 40 * CShort(li > 9), 18 + 29 * (li - 7 + 3 * CShort(li > 9)) - Len(figpla(lp)) / 2)
        End If

        ' The name is bold only when the figtra-to-figrad flag and at least one same-list flag
        ' equal lp, and either ufp is set or the name equals wyrazOpt. The figst locals start at 0
        ' on every call.
        If figst2 = lp And (figst0 = lp Or figst1 = lp) And
            (ufp Or figpla(lp) = wyrazOpt) Then

            fontStyl = FontStyle.Bold
        End If
        hprint(figpla(lp), graph)

        ' Regular style is restored so that later text is not bold.
        fontStyl = FontStyle.Regular

        ' Paging is decided on the last slot of a page. Continue appears when figures remain
        ' beyond lp, and Back appears when this is not the first page; either case sets odkryj to
        ' "figtra" and gFlag to False.
        If lp Mod 12 = 0 Then
            If lz > lp Then
                frmAstrolog.mnuKontynuacja.Visible = True
                odkryj = "figtra"
                gFlag = False
            End If
            If lp > 12 Then
                frmAstrolog.mnuPowrot.Visible = True
                odkryj = "figtra"
                gFlag = False
            End If
        Else
            ' On any other slot, Back alone appears when this is the final figure on a later page;
            ' otherwise both items are hidden. When lp rises by one per call, the state left after
            ' a page therefore comes from its last figure.
            If lp > 12 And lz = lp Then
                frmAstrolog.mnuKontynuacja.Visible = False
                frmAstrolog.mnuPowrot.Visible = True
                odkryj = "figtra"
                gFlag = False
            Else
                frmAstrolog.mnuKontynuacja.Visible = False
                frmAstrolog.mnuPowrot.Visible = False
            End If
        End If
    End Sub
End Module
