' Draws the table of basic dignities for the natal or solar profection chart onto the given
' Graphics, then prints which body scores highest. Each included body gets a sign number from its
' longitude in s1 (and in s2 for "profeksol"). Each table row is then scored against the ds sign
' table, the three triplicity strings, the term tables and the decan string, and the points are
' summed in c2. The sign numbers also drive the grid of sign aspects. Shared drawing state (barwa,
' fontStyl, grubosc, font, cursor) is set before each hprint or rectangle call and restored after
' it, so the order of steps matters.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Microsoft.Win32

Partial Module Proced

    '**********************************************************************************
    Sub tabelaProfekcji(graph As Graphics)
        Dim tros1 As String = "1484"
        Dim tros2 As String = "7235"
        Dim tros3 As String = "8572"
        ' Indexed as 3*(sign-1)+j for decan j from 1 to 3, so signs 1 to 12 reach the first 36
        ' digits.
        Dim dekanat As String = "514328751432875143287514328751432875143287"
        ' c2 holds the summed score of each of the 12 table rows; c3 holds the solar sign of each
        ' body index and is filled only for "profeksol".
        Dim c2(12) As Short, c3(20) As Byte

        ' AktForm stays 2 while the table is drawn and is set back to 1 before the almuten line.
        AktForm = 2

        If orient And Not drukuj Then
            graph.TranslateTransform(600 * skalaX, -358 * skalaY)
            bmtx = 600 * skalaX : bmty = -358 * skalaY : trans = True
        End If

        hlocate(0, 1)
        fontStyl = FontStyle.Bold : hSize(9)
        If horoskop = "profekcja" Then hprint("PODSTAWOWE GODNOŚCI PLANET NATALNYCH", graph) Else hprint("PODSTAWOWE GODNOŚCI PLANET SOLARNYCH", graph)
        fontStyl = FontStyle.Regular
        '--
        ij = 0
        ' Only body indices 1 to 5, 7, 8, 13, 14, 15, 18 and 20 pass the filter, so at most
        ' twelve, and only those with a longitude below 1000.
        For i As Short = 1 To 20
            If s1(i) < 1000 And Not (i = 6 Or i > 8 And i < 13 Or i = 16 Or i = 17 Or i = 19) Then
                ij += 1
                barwa2(i)
                ' ij counts the bodies that passed, so printed positions fill consecutive rows 3.3
                ' apart.
                hlocate(4.2 + 3.3 * ij, 1.5) : hSize(11) : hName("Astrolog1")
                x1 = s1(i) : karet = ka(i) : drukujPozycje(i, 3, graph)
                hlocate(wiersz + 0.2, 14.2)
                ' Sign 1..12 from longitude: Int(s1/30)+1, wrapped by Mod 12, then 0 becomes 12
                ' because CShort(True) is -1. Example: 345 gives 11+1=12, Mod 12 gives 0, and 0+12
                ' gives 12; 45 gives 2.
                da(i) = (Int(s1(i) / 30) + 1) Mod 12 : da(i) -= 12 * CShort(da(i) = 0)
                kredka(9) : hprint(Mid(zzod, da(i), 1), graph)
            End If
        Next
        '--
        If horoskop = "profeksol" Then
            For i As Short = 1 To 20
                If s2(i) < 1000 And Not (i = 6 Or i > 8 And i < 13 Or i = 16 Or i = 17 Or i = 19) Then
                    ' Same sign formula applied to the solar longitudes s2, kept in c3 for the
                    ' solar aspect grid below.
                    c3(i) = (Int(s2(i) / 30) + 1) Mod 12 : c3(i) -= 12 * CShort(c3(i) = 0)
                End If
            Next
        End If
        '--
        iDruk12 = iDruk(9)
        ' Rows 1 to 3 hold sign numbers per body index 1..8 for the first three dignity checks;
        ' index 6 is zero in every row, and a zero means no sign.
        ds(1, 1) = 5 : ds(1, 2) = 4 : ds(1, 3) = 3 : ds(1, 4) = 7 : ds(1, 5) = 1 : ds(1, 6) = 0 : ds(1, 7) = 9 : ds(1, 8) = 10
        ds(2, 1) = 0 : ds(2, 1) = 0 : ds(2, 3) = 6 : ds(2, 4) = 2 : ds(2, 5) = 8 : ds(2, 6) = 0 : ds(2, 7) = 12 : ds(2, 8) = 11
        ds(3, 1) = 1 : ds(3, 2) = 2 : ds(3, 3) = 6 : ds(3, 4) = 12 : ds(3, 5) = 10 : ds(3, 6) = 0 : ds(3, 7) = 4 : ds(3, 8) = 7
        ' Rows 4 to 6 are the opposite signs of rows 1 to 3: add 6, and subtract 12 when the value
        ' is above 6. Example: 5 gives 11; 10 gives 16-12=4.
        For i As Byte = 1 To 8
            If i <> 6 Then
                ds(4, i) = ds(1, i) + 6 + 12 * CShort(ds(1, i) > 6)
                ds(5, i) = ds(2, i) + 6 + 12 * CShort(ds(2, i) > 6)
                ' Without this, a zero in row 2 would become 6, a real sign, and could score
                ' falsely.
                If ds(2, i) = 0 Then ds(5, i) = 0
                ds(6, i) = ds(3, i) + 6 + 12 * CShort(ds(3, i) > 6)
            Else
                ds(4, i) = 0 : ds(5, i) = 0 : ds(6, i) = 0
            End If
        Next


        For jj As Short = 1 To 12
            c2(jj) = 0
        Next
        hName("Arial") : hSize(14)
        ' Each body 1..8 gets at most one entry, tested in order: rows 1 or 2 give +5, row 3 gives
        ' +4, rows 4 or 5 give -5, row 6 gives -4. i + CShort(i > 6) moves bodies 7 and 8 to table
        ' rows 6 and 7. The score is assigned, not added, so it is the row's starting value.
        For i As Short = 1 To 8
            If ds(1, i) = da(i) Or ds(2, i) = da(i) Then
                ' The cell spans x 112 to 130.2 under the "wła" label; rows are 18.15 high and
                ' start at y 33.
                barwa = Color.FromArgb(128, 255, 128) : hprostokatpelny(112, 33 + 18.15 * (i - 1 + CShort(i > 6)), 130.2, 33 + 18.15 * (i + CShort(i > 6)), graph) : barwa = Color.Black
                hlocate(3.4 + 3.3 * (i + CShort(i > 6)), 17.1) : hprint("+", graph) : c2(i + CShort(i > 6)) = 5
            ElseIf ds(3, i) = da(i) Then
                barwa = Color.FromArgb(128, 255, 128) : hprostokatpelny(130.2, 33 + 18.15 * (i - 1 + CShort(i > 6)), 148.4, 33 + 18.15 * (i + CShort(i > 6)), graph) : barwa = Color.Black
                hlocate(3.4 + 3.3 * (i + CShort(i > 6)), 19.7) : hprint("+", graph) : c2(i + CShort(i > 6)) = 4
            ElseIf ds(4, i) = da(i) Or ds(5, i) = da(i) Then
                barwa = Color.FromArgb(255, 128, 128) : hprostokatpelny(148.4, 33 + 18.15 * (i - 1 + CShort(i > 6)), 166.6, 33 + 18.15 * (i + CShort(i > 6)), graph) : barwa = Color.Black
                hlocate(1.6 + 3.3 * (i + CShort(i > 6)), 22.3) : hprint("_", graph) : c2(i + CShort(i > 6)) = -5
            ElseIf ds(6, i) = da(i) Then
                barwa = Color.FromArgb(255, 128, 128) : hprostokatpelny(166.6, 33 + 18.15 * (i - 1 + CShort(i > 6)), 184.8, 33 + 18.15 * (i + CShort(i > 6)), graph) : barwa = Color.Black
                hlocate(1.6 + 3.3 * (i + CShort(i > 6)), 24.9) : hprint("_", graph) : c2(i + CShort(i > 6)) = -4
            End If
        Next
        barwa = atrament
        'sprawdzam czy słońce ma ocenę - w tym przypadku jest to jedyne kryterium - wygnanie lub wywyższene
        If da(15) = 3 Then
            barwa = Color.FromArgb(128, 255, 128) : hprostokatpelny(130.2, 196.35, 148.4, 214.5, graph) : barwa = Color.Black
            hlocate(36.3, 19.7) : hprint("+", graph) : c2(10) = 4
        ElseIf da(15) = 9 Then
            barwa = Color.FromArgb(255, 128, 128) : hprostokatpelny(166.6, 196.35, 184.8, 214.5, graph) : barwa = Color.Black
            hlocate(34.6, 24.9) : hprint("_", graph) : c2(10) = -4
        End If
        '-----------------------------------
        hName("Astrolog1") : hSize(9)

        For i As Short = 1 To 12
            ' Maps table row i to body index; each true test adds because CShort(True) is -1. Rows
            ' 1–5 give 1–5, 6 gives 7, 7 gives 8, 8 gives 13, 9 gives 14, 10 gives 15, 11 gives 18
            ' and 12 gives 20. The same formula recurs below.
            jk = i - 1 * CShort(i > 5) - 4 * CShort(i > 7) - 2 * CShort(i = 11) - 3 * CShort(i = 12)
            'wybieram do tabeli jedną z 3 kolejnych planet pierwszego poziomu 
            c(jk) = da(jk) - 4 * Int(da(jk) / 4)
            c(jk) -= 4 * CShort(c(jk) = 0)
            ik = Val(Mid(tros1, c(jk), 1))
            ' When the looked-up body is the row's own body, the cell is filled in that body's
            ' color and the row gains 3; its glyph is then black for ik 1 and 2 and white
            ' otherwise.
            If ik = jk Then
                If ik = 1 Then
                    barwa = Color.Yellow
                ElseIf ik = 2 Then
                    barwa = Color.Silver
                ElseIf ik = 3 Then
                    barwa = Color.DarkOrange
                ElseIf ik = 4 Then
                    barwa = Color.LimeGreen
                ElseIf ik = 5 Then
                    barwa = Color.Red
                ElseIf ik = 7 Then
                    barwa = Color.MediumBlue
                ElseIf ik = 8 Then
                    barwa = Color.DarkViolet
                End If
                hprostokatpelny(184.8, 33 + 18.15 * (i - 1), 203, 33 + 18.15 * i, graph) : c2(i) += 3
                If ik < 3 Then barwa = Color.Black Else barwa = Color.White
            Else
                barwa = atrament
            End If
            If jk = ik Then fontStyl = FontStyle.Bold
            hlocate(7.5 + 3.3 * (i - 1), 27.5) : hprint(Mid(pla, ik, 1), graph) : fontStyl = FontStyle.Regular
            ' The second triplicity column uses the same test and also adds 3; here the dark text
            ' for ik below 3 is atrament rather than black.
            ik = Val(Mid(tros2, c(jk), 1))
            If ik = jk Then
                If ik = 1 Then
                    barwa = Color.Yellow
                ElseIf ik = 2 Then
                    barwa = Color.Silver
                ElseIf ik = 3 Then
                    barwa = Color.DarkOrange
                ElseIf ik = 4 Then
                    barwa = Color.LimeGreen
                ElseIf ik = 5 Then
                    barwa = Color.Red
                ElseIf ik = 7 Then
                    barwa = Color.MediumBlue
                ElseIf ik = 8 Then
                    barwa = Color.DarkViolet
                End If
                hprostokatpelny(203, 33 + 18.15 * (i - 1), 221.2, 33 + 18.15 * i, graph) : c2(i) += 3
                If ik < 3 Then barwa = atrament Else barwa = Color.White
            Else
                barwa = atrament
            End If
            If jk = ik Then fontStyl = FontStyle.Bold
            hlocate(7.5 + 3.3 * (i - 1), 30.1) : hprint(Mid(pla, ik, 1), graph) : fontStyl = FontStyle.Regular
            ' The third column highlights a match but adds nothing to c2.
            ik = Val(Mid(tros3, c(jk), 1))
            If ik = jk Then
                If ik = 1 Then
                    barwa = Color.Yellow
                ElseIf ik = 2 Then
                    barwa = Color.Silver
                ElseIf ik = 3 Then
                    barwa = Color.DarkOrange
                ElseIf ik = 4 Then
                    barwa = Color.LimeGreen
                ElseIf ik = 5 Then
                    barwa = Color.Red
                ElseIf ik = 7 Then
                    barwa = Color.MediumBlue
                ElseIf ik = 8 Then
                    barwa = Color.DarkViolet
                End If
                hprostokatpelny(221.2, 33 + 18.15 * (i - 1), 239.4, 33 + 18.15 * i, graph)
                If ik < 3 Then barwa = Color.Black Else barwa = Color.White
            Else
                barwa = atrament
            End If
            If jk = ik Then fontStyl = FontStyle.Bold
            hlocate(7.5 + 3.3 * (i - 1), 32.7) : hprint(Mid(pla, ik, 1), graph) : fontStyl = FontStyle.Regular
        Next
        '-- termy ptolemejskie - tabela
        barwa = atrament
        For i As Short = 1 To 12
            jk = i - 1 * CShort(i > 5) - 4 * CShort(i > 7) - 2 * CShort(i = 11) - 3 * CShort(i = 12)
            ' k is this sign's offset into the five-term tables, and min is the sign's starting
            ' longitude. Example: sign 2 gives k = 5 and min = 30.
            ok = 0 : ij = 0 : k = 5 * (da(jk) - 1) : min = 30 * (da(jk) - 1)
            For j As Short = 1 To 5
                hlocate(7.5 + 3.3 * (i - 1), 32.7 + 2.6 * j)
                If terEgip Then
                    ' term2 or term4 gives one digit per term, and term1 or term3 a two-digit
                    ' width at 2*(k+j-1)+1. The first term whose end, min+lk, exceeds the
                    ' longitude becomes ij, and ok blocks later matches. terEgip picks the table
                    ' pair.
                    ik = Val(Mid(term2, k + j, 1)) : lk = Val(Mid(term1, 2 * (k + j - 1) + 1, 2))
                    If min + lk > s1(jk) And ok = 0 Then
                        ij = j : ok = 1
                    Else
                        min += lk
                    End If
                Else
                    ik = Val(Mid(term4, k + j, 1)) : lk = Val(Mid(term3, 2 * (k + j - 1) + 1, 2))
                    If min + lk > s1(jk) And ok = 0 Then
                        ij = j : ok = 1
                    Else
                        min += lk
                    End If
                End If
                ' Turns the term digit into a body index by adding 2, plus 1 more above 3, so 1..5
                ' become 3, 4, 5, 7, 8.
                ik += -1 * CShort(ik > 3) + 2
                If ij = j Then
                    If ik = 3 Then
                        barwa = Color.DarkOrange
                    ElseIf ik = 4 Then
                        barwa = Color.LimeGreen
                    ElseIf ik = 5 Then
                        barwa = Color.Red
                    ElseIf ik = 7 Then
                        barwa = Color.MediumBlue
                    ElseIf ik = 8 Then
                        barwa = Color.DarkViolet
                    End If
                    hprostokatpelny(221.2 + 18.2 * j, 33 + 18.15 * (i - 1), 239.4 + 18.2 * j, 33 + 18.15 * i, graph)
                    ' The row's own term gets a thick border and adds 2 to the row.
                    If jk = ik Then
                        barwa = atrament : grubosc = 3
                        hprostokatpusty(221.2 + 18.2 * j, 33 + 18.15 * (i - 1), 239.4 + 18.2 * j, 33 + 18.15 * i, graph) : grubosc = 1 : c2(i) += 2
                    End If
                    If ik < 3 Then barwa = Color.Black Else barwa = Color.White
                Else
                    barwa = atrament
                End If
                If jk = ik Then fontStyl = FontStyle.Bold
                hprint(Mid(pla, ik, 1), graph) : fontStyl = FontStyle.Regular
            Next
        Next
        '-- dekanat
        For i As Short = 1 To 12
            ok = 0 : ij = 0
            jk = i - 1 * CShort(i > 5) - 4 * CShort(i > 7) - 2 * CShort(i = 11) - 3 * CShort(i = 12)
            For j As Short = 1 To 3
                k = 3 * (da(jk) - 1) + j
                hlocate(7.5 + 3.3 * (i - 1), 45.7 + 2.6 * j)
                ik = Val(Mid(dekanat, k, 1))
                ' Each decan spans 10 degrees; the first whose end exceeds the longitude is
                ' marked. Example: longitude 47 is sign 2, 30+10=40 is not above 47 but 30+20=50
                ' is, so decan 2.
                If 30 * (da(jk) - 1) + 10 * j > s1(jk) And ok = 0 Then
                    ij = j : ok = 1
                End If
                If j = ij Then
                    If ik = 1 Then
                        barwa = Color.Yellow
                    ElseIf ik = 2 Then
                        barwa = Color.Silver
                    ElseIf ik = 3 Then
                        barwa = Color.DarkOrange
                    ElseIf ik = 4 Then
                        barwa = Color.LimeGreen
                    ElseIf ik = 5 Then
                        barwa = Color.Red
                    ElseIf ik = 7 Then
                        barwa = Color.MediumBlue
                    ElseIf ik = 8 Then
                        barwa = Color.DarkViolet
                    End If
                    hprostokatpelny(312.2 + 18.2 * ij, 33 + 18.15 * (i - 1), 330.4 + 18.2 * ij, 33 + 18.15 * i, graph)
                    If jk = ik Then
                        barwa = atrament : grubosc = 3
                        ' The row's own decan adds 1.
                        hprostokatpusty(312.2 + 18.2 * ij, 33 + 18.15 * (i - 1), 330.4 + 18.2 * ij, 33 + 18.15 * i, graph) : grubosc = 1 : c2(i) += 1
                    End If
                    If ik < 3 Then barwa = Color.Black Else barwa = Color.White
                Else
                    barwa = atrament
                End If
                If jk = ik Then fontStyl = FontStyle.Bold
                hprint(Mid(pla, ik, 1), graph) : fontStyl = FontStyle.Regular
            Next
        Next
        '-- godności - suma
        hName("Arial") : min = 0 : lk = 0
        For i As Short = 1 To 12
            If c2(i) > min Then min = c2(i)
            If c2(i) > 0 Then
                barwa = Color.FromArgb(128, 255, 128)
            ElseIf c2(i) < 0 Then
                barwa = Color.FromArgb(255, 128, 128)
            End If
            If c2(i) <> 0 Then
                hprostokatpelny(385, 33 + 18.15 * (i - 1), 385 + 36.4 * 1 + 36.4 * 0, 33 + 18.15 * i, graph)
                hlocate(7.5 + 3.3 * (i - 1), 57.2) : barwa = Color.Black
                If c2(i) > 0 Then
                    hprint("+" & c2(i).ToString, graph)
                Else
                    ' Negative scores are printed half a column further right than positive ones.
                    hlocate(wiersz, kolumna + 0.5) : hprint(c2(i).ToString, graph)
                End If
            End If
        Next
        barwa = atrament
        iDruk(9) = iDruk12
        '--
        WczytajWladztwo()
        '--
        hName("Astrolog1") : hSize(12)
        ' The grayed cells are the diagonal, where a body would meet itself; natal mode skips
        ' those pairs.
        If horoskop = "profekcja" Then
            barwa = Color.Gainsboro
            For i As Short = 0 To 11
                hprostokatpelny(421.6 + 36.4 * 0.5 * i, 33 + 18.15 * i, 421.6 + 36.4 * 0.5 * (i + 1), 33 + 18.15 * (i + 1), graph)
            Next
        End If
        For i As Short = 1 To 12
            ik = i - 1 * CShort(i > 5) - 4 * CShort(i > 7) - 2 * CShort(i = 11) - 3 * CShort(i = 12)
            For j As Short = 1 To 12
                jk = j - 1 * CShort(j > 5) - 4 * CShort(j > 7) - 2 * CShort(j = 11) - 3 * CShort(j = 12)
                ' The aspect is read from the absolute difference of sign numbers, so signs 1 and
                ' 11 (difference 10) mark the same as 2 apart: "E" for 2 or 10, "G" for 4 or 8,
                ' "F" for 3 or 9, "I" for 6. Other differences leave the cell empty. The solar
                ' branch compares natal da with solar c3 and does not skip ik = jk.
                If horoskop = "profekcja" Then
                    'profekcja rocznica radixu
                    If da(ik) = da(jk) And ik <> jk Then
                        'koniunkcja
                        barwa = Color.FromArgb(255, 255, 128) : hprostokatpelny(421.6 + 36.4 * 0.5 * (i - 1), 33 + 18.15 * (j - 1), 421.6 + 36.4 * 0.5 * i, 33 + 18.15 * j, graph)
                        hlocate(4 + 3.3 * j, 59 + 2.6 * i) : barwa = Color.Black : hprint("C", graph)
                    ElseIf ik <> jk And (Abs(da(ik) - da(jk)) = 2 Or Abs(da(ik) - da(jk)) = 4 Or Abs(da(ik) - da(jk)) = 8 Or Abs(da(ik) - da(jk)) = 10) Then
                        'sekstyl
                        barwa = Color.FromArgb(128, 255, 128) : hprostokatpelny(421.6 + 36.4 * 0.5 * (i - 1), 33 + 18.15 * (j - 1), 421.6 + 36.4 * 0.5 * i, 33 + 18.15 * j, graph)
                        hlocate(4 + 3.3 * j, 59 + 2.6 * i) : barwa = Color.Black
                        If Abs(da(ik) - da(jk)) = 2 Or Abs(da(ik) - da(jk)) = 10 Then
                            hprint("E", graph)
                        ElseIf Abs(da(ik) - da(jk)) = 4 Or Abs(da(ik) - da(jk)) = 8 Then
                            hprint("G", graph)
                        End If
                    ElseIf ik <> jk And (Abs(da(ik) - da(jk)) = 3 Or Abs(da(ik) - da(jk)) = 6 Or Abs(da(ik) - da(jk)) = 9) Then
                        'kwadratura
                        barwa = Color.FromArgb(255, 128, 128) : hprostokatpelny(421.6 + 36.4 * 0.5 * (i - 1), 33 + 18.15 * (j - 1), 421.6 + 36.4 * 0.5 * i, 33 + 18.15 * j, graph)
                        hlocate(4 + 3.3 * j, 59 + 2.6 * i) : barwa = Color.Black
                        If Abs(da(ik) - da(jk)) = 3 Or Abs(da(ik) - da(jk)) = 9 Then
                            hprint("F", graph)
                        ElseIf Abs(da(ik) - da(jk)) = 6 Then
                            hprint("I", graph)
                        End If
                    End If
                ElseIf horoskop = "profeksol" Then
                    '= profekcja solarna radixu 
                    If da(ik) = c3(jk) Then
                        'koniunkcja
                        barwa = Color.FromArgb(255, 255, 128) : hprostokatpelny(421.6 + 36.4 * 0.5 * (i - 1), 33 + 18.15 * (j - 1), 421.6 + 36.4 * 0.5 * i, 33 + 18.15 * j, graph)
                        hlocate(4 + 3.3 * j, 59 + 2.6 * i) : barwa = Color.Black : hprint("C", graph)
                    ElseIf Abs(da(ik) - c3(jk)) = 2 Or Abs(da(ik) - c3(jk)) = 4 Or Abs(da(ik) - c3(jk)) = 8 Or Abs(da(ik) - c3(jk)) = 10 Then
                        'sekstyl
                        barwa = Color.FromArgb(128, 255, 128) : hprostokatpelny(421.6 + 36.4 * 0.5 * (i - 1), 33 + 18.15 * (j - 1), 421.6 + 36.4 * 0.5 * i, 33 + 18.15 * j, graph)
                        hlocate(4 + 3.3 * j, 59 + 2.6 * i) : barwa = Color.Black
                        If Abs(da(ik) - c3(jk)) = 2 Or Abs(da(ik) - c3(jk)) = 10 Then
                            hprint("E", graph)
                        ElseIf Abs(da(ik) - c3(jk)) = 4 Or Abs(da(ik) - c3(jk)) = 8 Then
                            hprint("G", graph)
                        End If
                    ElseIf Abs(da(ik) - c3(jk)) = 3 Or Abs(da(ik) - c3(jk)) = 6 Or Abs(da(ik) - c3(jk)) = 9 Then
                        'kwadratura
                        barwa = Color.FromArgb(255, 128, 128) : hprostokatpelny(421.6 + 36.4 * 0.5 * (i - 1), 33 + 18.15 * (j - 1), 421.6 + 36.4 * 0.5 * i, 33 + 18.15 * j, graph)
                        hlocate(4 + 3.3 * j, 59 + 2.6 * i) : barwa = Color.Black
                        If Abs(da(ik) - c3(jk)) = 3 Or Abs(da(ik) - c3(jk)) = 9 Then
                            hprint("F", graph)
                        ElseIf Abs(da(ik) - c3(jk)) = 6 Then
                            hprint("I", graph)
                        End If
                    End If
                End If
            Next
        Next
        barwa = atrament : wyraz = Nothing
        '--  linie tabeli    
        hName("Astrolog1")
        ' Eleven vertical lines split the grid into 12 columns 18.2 wide; the horizontal lines at
        ' 18.15 spacing run across the whole table.
        For i As Short = 1 To 11
            hline(421.6 + 36.4 * 0.5 * i, 11, 421.6 + 36.4 * 0.5 * i, 251, graph)
        Next
        For j As Single = 0 To 11
            hline(0, 33 + 18.15 * j, 640, 33 + 18.15 * j, graph)
        Next
        ' The outer frame and main column separators are drawn 2 thick; grubosc returns to 1 for
        ' the inner lines.
        grubosc = 2 : hprostokatpusty(0, 11, 640, 251, graph)
        hline(239.4, 11, 239.4, 251, graph)
        hline(112, 11, 112, 251, graph)
        hline(184.8, 11, 184.8, 251, graph)
        hline(330.4, 11, 330.4, 251, graph)
        hline(385, 11, 385, 251, graph)
        hline(421.6, 11, 421.6, 251, graph)
        grubosc = 1
        hline(0, 33, 640, 33, graph)
        hline(130.2, 11, 130.2, 251, graph)
        hline(148.4, 11, 148.4, 251, graph)
        hline(166.6, 11, 166.6, 251, graph)
        hline(203, 33, 203, 251 - 0.2, graph)
        hline(221.2, 33, 221.2, 251, graph)
        hline(257.6, 33, 257.6, 251, graph)
        hline(275.8, 33, 275.8, 251, graph)
        hline(294, 33, 294, 251, graph)
        hline(312.2, 33, 312.2, 251, graph)
        hline(348.6, 33, 348.6, 251, graph)
        hline(366.8, 33, 366.8, 251, graph)
        '--
        hSize(9) : hName("Arial")
        hlocate(3.7, 0.7 + 2.3) : hprint("pozycje planet", graph)
        hSize(7)
        hlocate(4, 12.3 + 4.8) : hprint("wła", graph)
        hlocate(4, 12.3 + 7.5) : hprint("egz", graph)
        hlocate(4, 12.3 + 9.9) : hprint("detr", graph)
        hlocate(4, 12.3 + 12.6) : hprint("upa", graph)
        hlocate(3.7, 12.3 + 15.4) : hSize(9) : hprint("troistości", graph)
        ' The label follows iDruk(27), while the term table itself was chosen by terEgip.
        If iDruk(27) = 1 Then
            hlocate(3.7, 12.3 + 23.4) : hprint("termy egipskie", graph)
        Else
            hlocate(3.7, 12.3 + 23.2) : hprint("termy ptolemej.", graph)
        End If
        hlocate(3.7, 12.3 + 36.2) : hprint("dekanat", graph)
        hlocate(3.7, 56.2) : hprint("godn.", graph)
        hName("Astrolog1")
        ' The grid headers use the same row-to-body mapping without the row-12 term, with colors
        ' from barwa2.
        For i As Short = 1 To 11
            hlocate(4, 59 + 2.6 * i) : ij = i - 1 * CShort(i > 5) - 4 * CShort(i > 7) - 2 * CShort(i = 11) : barwa2(ij) : hprint(Mid(pla, ij, 1), graph)
        Next
        barwa = atrament
        'krzyzyk z kolkiem
        hName("Astrolog2")
        hlocate(4, 60 + 30.2) : hprint("L", graph)
        hName("Arial")
        fontStyl = FontStyle.Bold
        If horoskop = "profekcja" Then
            hlocate(0, 12.3 + 54.3) : hprint("natalne aspekty znakowe", graph)
        ElseIf horoskop = "profeksol" Then
            hlocate(0, 63) : hprint("solarne aspekty znakowe do radixu", graph)
        End If
        fontStyl = FontStyle.Regular
        '-----------
        hSize(7) : hlocate(47, 1) : hName("Arial") : hprint(copy, graph)
        '-----------
        AktForm = 1
        If orient And Not drukuj Then
            graph.TranslateTransform(-600 * skalaX, 358 * skalaY)
            bmtx = 0 : bmty = 0 : trans = False
        End If
        hlocate(ow, 1) : hSize(10) : almuten = Nothing
        ik = 0
        ' Every row whose score equals the maximum is listed, so a tie prints several glyphs and
        ' appends several two-character codes from ng to almuten. When no score is positive,
        ' almuten stays Nothing and nothing is printed.
        If min > 0 Then
            fontStyl = FontStyle.Bold : hprint("Almuten ", graph) : hName("Astrolog1")
            For j As Short = 1 To 12
                If c2(j) = min Then
                    ik = j - 1 * CShort(j > 5) - 4 * CShort(j > 7) - 2 * CShort(j = 11) - 3 * CShort(j = 12)
                    almuten &= Mid(ng, 2 * ik + 1, 2)
                    ' The glyph is nudged down and left by 0.2, then the cursor row is moved back
                    ' so following text keeps its line.
                    barwa2(ik) : hlocate(wiersz + 0.2, kolumna - 0.2) : hprint(Mid(pla, ik, 1), graph) : hlocate(wiersz - 0.2, kolumna)
                End If
            Next
        End If
        fontStyl = FontStyle.Regular : barwa = atrament
        '----------
        If horoskop = "profeksol" Then szukanyAspekt(graph)
    End Sub


End Module
