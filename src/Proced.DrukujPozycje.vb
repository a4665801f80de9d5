' Prints one body's position for row j onto a Graphics surface. It first normalizes the longitude
' in x1 and splits it into degrees, minutes and, for some modes, seconds and a sign index, storing
' them in the shared arrays a, b, c and da. It then draws an optional glyph or house number, the
' values taken from the ng lookup string, and the unit symbols. Layout depends on shared state
' (wiersz, kolumna, lw, horoskop, AktForm) and on VB converting True to -1, so a boolean term in a
' position or size subtracts its coefficient when true.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Module Proced

    Sub drukujPozycje(ByVal j As Short, ByVal parametr As Integer, ByVal graph As Graphics)
        ' Int floors toward negative infinity, so -30 becomes 330.
        x1 -= 360.0# * Int(x1 / 360.0#) 'redukcja do 360    /parametr = 1 - pozycja wg znaków z wyrównaniem numerów
        ' Every mode except 0 and 5 splits the longitude into a sign 1..12 and a 0..30 offset;
        ' e.g. 95.5 gives da=4 and x1=5.5.
        If parametr <> 0 And parametr <> 5 Then da(j) = Int(x1 / 30) + 1 : x1 -= 30 * (da(j) - 1)
        a(j) = Int(x1)
        If parametr > 2 Then
            y1 = 60.0# * (x1 - Int(x1))
            ' Minutes are truncated and seconds rounded; acd30 or acd360 then receives the row
            ' index.
            b(j) = Int(y1) : c(j) = Int(60.0# * (y1 - Int(y1)) + 0.5)
            If parametr <> 5 Then acd30(j) Else acd360(j)
        Else
            ' Without seconds the minutes are rounded, so 59.6 becomes 60 and must carry into
            ' degrees below.
            b(j) = Int((60.0# * (x1 - Int(x1))) + 0.5)
            If b(j) = 60 Then
                b(j) = 0 : a(j) += 1
                If a(j) = 30 And parametr <> 0 Then
                    ' A carry past 30 degrees moves to the next sign and wraps 12 back to 1:
                    ' 12+1-12*1 = 1, while 5 gives 6.
                    a(j) = 0 : da(j) = CShort(da(j) + 1 - 12 * Int((da(j) / 12)))
                ElseIf a(j) = 360 Then
                    a(j) = 0
                End If
            End If
        End If
        ' The size drops by 0.5 on form 2; the remaining terms adjust it for table-style charts.
        hSize(9 + 0.5 * (AktForm = 2) + CShort((parametr > 5) And (lw = "t" Or lw = "s" Or horoskop = "profeksol" Or horoskop = "antiscia" Or lw = "l" Or horoskop = "planetariusz" Or horoskop = "persona" Or horoskop = "aspekty") - 0.5 * (horoskop = "profekcja" Or horoskop = "antiscia") And AktForm = 2))
        If parametr > 2 And parametr < 7 And lw <> "v" Then
            barwa2(CByte(j))
            hName("Astrolog1")
            hlocate(wiersz + 0.2, kolumna)
            ' GoTo dalej skips the other glyph choices but still performs the repositioning.
            If j = 18 And horoskop = "horarna" Then hName("Astrolog2") : hprint("L", graph) : GoTo dalej
            ' Mode 4 draws the j-th character of planetoidy in colour 17.
            If parametr = 4 Then barwa2(17) : hprint(Mid(planetoidy, j, 1), graph) : hlocate(wiersz, 3.43) : GoTo dalej
            If bw = "Leonowe" Then GoTo dalej
            If j < 19 Or lw = "v" Then
                hprint(Mid(pla, j, 1), graph)
            ElseIf j = 19 Then
                hName("Astrolog5") : hprint("$", graph)
            ElseIf j = 20 Then
                hName("Astrolog2") : hprint("L", graph)
            End If
            hName("Arial") : hlocate(wiersz, kolumna + 0.163)
dalej:      hlocate(wiersz - 0.2 - 2.2 * (parametr > 5 And (lw = "t" Or lw = "s" Or horoskop = "profeksol" Or horoskop = "antiscia" Or lw = "l" Or horoskop = "planetariusz" Or horoskop = "persona" Or horoskop = "aspekty")), kolumna - 0.5 * (lw = "k" Or horoskop = "kontaktzegar") - 0.2 * (parametr = 6) + 2 * CShort(parametr = 6 And (horoskop = "profeksol" Or horoskop = "persona")) + 7.6 * (parametr > 5 And (lw = "t" Or lw = "s" Or horoskop = "profeksol" Or horoskop = "antiscia" Or lw = "l" Or horoskop = "planetariusz" Or horoskop = "persona" Or horoskop = "aspekty")))
        ElseIf parametr = 1 Or parametr = 7 Then
            ' Colour 16 becomes 12 for rows 1 and 7, or 13 for rows 4 and 10, when lw is "v".
            kredka(CByte(16 + 4 * CShort(lw = "v" And (j = 1 Or j = 7)) + 3 * CShort(lw = "v" And (j = 4 Or j = 10))))
            hName("Arial")
            ' Single-digit numbers get one extra column so they align right with two-digit ones.
            hlocate(wiersz, 1.2 - (j < 10) - 22.1 * (parametr = 7) - 0.5 * (j > 9 And parametr = 7) - 13 * CShort(lw = "v" And parametr = 1))
            If horoskop = "szukAspDom" And parametr = 7 Then
                hlocate(wiersz - 0.2, kolumna - 2) : hprint("dom " & Trim(j.ToString), graph)
            Else
                hprint(Trim(j.ToString), graph)
            End If
            hlocate(wiersz - 2 * CShort(parametr = 7), 4.5 - 15.0# * (parametr = 7) - 13 * CShort(lw = "v" And parametr = 1))
            fontStyl = FontStyle.Regular
        End If
        kredka(16) : hName("Arial") : hSize(9 + 0.5 * (AktForm = 2) - 0.5 * ((Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And AktForm = 2))
        If lw = "h" And hw = "2" Or lw = "e" Then
            ' And binds before Or. Raw degrees are right-aligned: a=245 (length 3) lands at
            ' kolumna+0.2.
            hlocate(wiersz, kolumna + 3.2 - Len(a(j).ToString))
            hprint(a(j).ToString, graph)
        Else
            ' ng holds two-character labels; value n occupies characters 2n+1 and 2n+2.
            hprint(Mid(ng, 2 * a(j) + 1, 2), graph)
        End If
        hSize(10) : hlocate(wiersz, kolumna - 0.535) : hprint("°", graph)
        hSize(9 + 0.5 * (AktForm = 2) - 0.5 * ((Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And AktForm = 2))
        hlocate(wiersz, kolumna - 0.12) : hprint(Mid(ng, 2 * b(j) + 1, 2), graph)
        hlocate(wiersz, kolumna - 0.535)
        hName("Astrolog1") : hSize(10)
        hprint("@", graph)
        hSize(9 + 0.5 * (AktForm = 2) - 0.5 * ((Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And AktForm = 2))
        If parametr > 2 Then
            hName("Arial") : hlocate(wiersz, kolumna - 0.709)
            hprint(Mid(ng, 2 * c(j) + 1, 2), graph)
            hName("Astrolog1") : hlocate(wiersz, kolumna - 0.535)
            hprint("V", graph)
            ' The small marker letter, Chr(82) or Chr(83), is drawn only for karet 1 or 2 and the
            ' listed rows.
            If (parametr <> 4 And Not (lw = "e" Or lw = "h" And hw = "2" Or Right(horoskop, 9) = "mundoskop") And (j > 2 And j < 13 Or (j = 15 Or j = 18) And iDruk(15) = 1 Or j = 17) Or parametr = 4 And j < 7) And karet > 0 And karet < 3 Then
                hSize(8 + 0.5 * (AktForm = 2))
                hName("Arial") : hlocate(wiersz + 0.2, kolumna - 0.808 + 0.3 * (Left(horoskop, 6) = "profek" Or horoskop = "antiscia"))
                kredka(12) : hprint(Chr(81 + karet), graph)
                hlocate(wiersz - 0.2, kolumna - 0.341)
                hSize(9 + 0.5 * (AktForm = 2) - 0.5 * ((Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And AktForm = 2))
            Else
                hlocate(wiersz, kolumna + 0.492)
            End If
        Else
            hlocate(wiersz, kolumna + 0.191)
        End If
        ' Returns with the Astrolog1 font selected.
        hName("Astrolog1")
    End Sub

End Module
