' Holds drawing-setup routines that share module-level state: one marks a single chosen planet in
' a flag array, one derives the window or print scale factors, and one prints the sidereal-zodiac
' header, the ayanamsa name and its value. The orient flag set by wybierzSkale feeds many of the
' position offsets in wykreslAyanamse. Position arithmetic throughout relies on VB converting True
' to -1 and False to 0, so a term like k*(cond) adds or subtracts k only when cond holds.
Partial Module Proced

    Public Sub wybierzPlanete(par As Byte)

        pw = 1
        pew = par
        ' Clears every flag before setting the chosen one, so only the planet given by par stays
        ' marked; par must be a valid index of pewu or the assignment below throws.
        For i As Integer = 0 To 17
            pewu(i) = False
        Next
        pewu(par) = True
        If pew = 2 Then
            tw = 1
        Else
            tw = 2
        End If

    End Sub

    Public Sub wybierzSkale()
        wMax = frmAstrolog.Width - 12
        ' A visible menu makes 27*Visible equal -27, so hMax drops by 27 extra pixels; for
        ' example, Height 800 gives 738 with the menu shown and 765 with it hidden.
        hMax = frmAstrolog.Height + 27 * frmAstrolog.menuForm.Visible - 35
        If lupka Then
            orient = True
            If drukujPoziom Then  'rysuje horoskop poziomy
                If pdf Then
                    skalaX = 0.9207607  'papier A4  szerokość 947 (210 mm) wysokość 1370 (297mm)
                    ' For lw "@", "3" or "v" the comparison yields -1, so the height basis grows
                    ' from 540 to 660; here skalaY = 824/660 ≈ 1.248.
                    skalaY = 824 / (540 - 120 * (lw = "@" Or lw = "3" Or lw = "v"))
                Else
                    skalaX = 1185.1 / 1403
                    skalaY = 756 / (540 - 120 * (lw = "@" Or lw = "3" Or lw = "v"))
                End If
            Else    'końiec drukowania poziomego
                skalaX = wMax / 1262
                skalaY = hMax / (540 - 120 * (lw = "@" Or lw = "3" Or lw = "v"))
            End If
            ' Takes the smaller factor so the chart keeps its proportions and fits both
            ' directions; with the PDF case above, 0.92 < 1.248 gives skalaF ≈ 0.92.
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else  'not lupka
            orient = lupOrient
            skalaF = 1
            skalaX = 1
            skalaY = 1
        End If
    End Sub

    Public Sub wykreslAyanamse(ByVal graph As System.Drawing.Graphics)
        Dim d, ayaS As Double
        Dim st, ss As Integer
        kredka(16)
        ' Splits the absolute ayanamsa into degrees, minutes and rounded seconds; the sign is
        ' printed separately below.
        st = Int(Math.Abs(aya))
        ayaS = 60 * (Math.Abs(aya) - st)
        ss = Int(60 * (ayaS - Int(ayaS)) + 0.5)
        ayaS = Int(ayaS)
        ' Rounding can reach 60 seconds or minutes, so each carries upward: aya = 23.99999 gives
        ' st 23, ayaS 59.9994, ss 60, which becomes 24° 00' 00".
        If ss = 60 Then ss = 0 : ayaS += 1
        If ayaS = 60 Then ayaS = 0 : st += 1
        AktForm = 1
        hName("Arial") : hSize(8.5)
        ' These chart modes skip the "Zodiak gwiazdowy" header and go straight to the ayanamsa
        ' name.
        If lw = "h" And odkryj = "kółka" Then hlocate(7, 36) : GoTo liczby_N
        If (lw = "h" And odkryj = "midpunktysort") Or horoskop = "sfera" Then GoTo liczby_N
        If horoskop = "gwiazdy133" Or horoskop = "gwiazdyPrecesja" Then GoTo liczby_N
        ' This mode skips both the header and the ayanamsa name, so d keeps its initial zero here.
        If horoskop = "gwiazdySfer" Then GoTo liczby_Y
        If grafik Or (lw = "m" And okresowe = "n") Then
            hlocate(wiersz + 3, 50 + 25 * (horoskop = "gwiazdy133") + 22 * (lw = "m") - 40 * ((horoskop = "gwiazdy133" Or wpisAya) And orient And Not drukuj))
            hprint("Zodiak gwiazdowy  ", graph)
        ElseIf lw = "h" And hw = "2" Then
            ' On screen in landscape (orient and not printing) the row becomes 12 - 56*(-1) = 68;
            ' when printing it stays 12.
            hlocate(12 - 56 * (orient And Not drukuj) - 10 * ((horoskop = "harmonpor") And orient And Not drukuj), 78 + 77 * (orient And Not drukuj) - 15 * ((horoskop = "harmonpor") And orient And Not drukuj))
            hprint("Zodiak gwiazdowy", graph)
            hlocate(14.5 - 56 * (orient And Not drukuj) - 10 * ((horoskop = "harmonpor") And orient And Not drukuj), 78 + 77 * (orient And Not drukuj) - 15 * ((horoskop = "harmonpor") And orient And Not drukuj))
        ElseIf lw = "e" Then
            hlocate(12, 78 + 11 * (orient And Not drukuj))
            hprint("Zodiak gwiazdowy", graph)
            hlocate(14.5, 78 + 11 * (orient And Not drukuj))
        ElseIf Not ((lw = "f" And (aw = "1" Or aw = "2" Or aw = "8" Or aw = "13")) Or (okresowe = "t" And Not grafik) Or (horoskop = "horarna" And (aw = "a" Or aw = "ea"))) Then
            hlocate(1 - 11 * (lw = "3") - 2.5 * ((horoskop = "horarna" And aw = "e") And Not (orient And Not drukuj)), 77 - 13 * ((horoskop = "wedyjska") And orient And Not drukuj) + 2 * (lw = "3") - (horoskop = "horarna" And aw = "e") + 12 * ((orient And Not drukuj) And Right(horoskop, 9) <> "mundoskop") - (3 - 13 * (mundowyraz)) * (Right(horoskop, 9) = "mundoskop"))
            hprint("Zodiak gwiazdowy", graph)
            hlocate(3.5 - 11 * (lw = "3") - 2 * ((horoskop = "horarna" And aw = "e") And Not (orient And Not drukuj)), 76 - 13 * ((horoskop = "wedyjska") And orient And Not drukuj) - (typ > 1) + 2 * (lw = "3") - 2.5 * (horoskop = "horarna" And aw = "e") + 12 * ((orient And Not drukuj) And Right(horoskop, 9) <> "mundoskop") - (3 - 13 * (mundowyraz)) * (Right(horoskop, 9) = "mundoskop"))
        End If
liczby_N:
        d = kolumna
        hlocate(wiersz, d - (ter And typ = 1))
        hprint("Ayanamsa ", graph)
        hlocate(wiersz, kolumna - 0.2)
        If ayan = "L" Then hprint("Lahiri ", graph)
        If ayan = "K" Then hprint("Krishnamurti ", graph)
        If ayan = "R" Then hprint("B.V.Raman ", graph)
        If ayan = "F" Then hprint("Fagan-Bradley ", graph)
        If ayan = "G" Then hprint("Galactic Eq. 5°Sag ", graph)
liczby_Y:
        ' Decides whether the numeric value is printed at all; the inner chain picks a starting
        ' position per chart mode.
        If (typ = 1 And lw <> "k") Or lw = "q" Or lw = "g" Or Left(horoskop, 10) = "planetoidy" Or lw = "t" Or lw = "h" Or lw = "f" Or lw = "j" Or lw = "o" Or horoskop = "tmundoskop" Then
            If horoskop <> "gwiazdy133" And horoskop <> "gwiazdySfer" And horoskop <> "gwiazdyPrecesja" And horoskop <> "sfera" And lw <> "m" And Not ((lw = "f" And (aw = "1" Or aw = "2" Or aw = "8" Or aw = "13")) Or (okresowe = "t") Or (horoskop = "horarna" And (aw = "a" Or aw = "ea")) Or (lw = "h" And (odkryj = "kółka" Or odkryj = "midpunktysort"))) Then
                hlocate(6 - 11 * ((lw = "h" And hw = "2") Or lw = "e") - 56.2 * ((lw = "h") And (orient And Not drukuj)) - 2 * ((horoskop = "horarna" And aw = "e") And Not (orient And Not drukuj)) - 10 * ((horoskop = "harmonpor") And orient And Not drukuj), 79 - 12 * ((horoskop = "wedyjska") And orient And Not drukuj) - ((horoskop = "horarna" And aw = "e") Or lw = "e" Or lw = "h") + 12 * ((orient And Not drukuj) And Right(horoskop, 9) <> "mundoskop") - (3 - 13 * (mundowyraz)) * (Right(horoskop, 9) = "mundoskop") + 67 * ((lw = "h") And (orient And Not drukuj)) - 2 * ((lw = "e") And (orient And Not drukuj)) - 15 * ((horoskop = "harmonpor") And orient And Not drukuj))
            ElseIf lw = "f" And (aw = "8" Or aw = "13") Then
                hlocate(wiersz + 2, d)
            ElseIf (okresowe = "t" And Not grafik) Or (horoskop = "horarna" And aw = "a") Or (lw = "h" And (odkryj = "kółka" Or odkryj = "midpunktysort")) Or horoskop = "gwiazdyPrecesja" Or horoskop = "sfera" Then
                hlocate(wiersz, kolumna)
            End If
            hlocate(wiersz, kolumna - 2 * (ter And typ = 1))
            If aya < 0 Then hprint("-", graph)
            ' Reads two characters from nd at offset 2*st+1 and keeps one for degrees up to 9 and
            ' both above 9; st = 24 takes Mid(nd, 49, 2) in full.
            hprint(Right(Mid(nd, 2 * st + 1, 2), 1 - (st > 9)), graph)
            hlocate(wiersz, kolumna - 0.7)
            ' The degree sign uses a larger size, then the size goes back to 8.5 for the minutes
            ' and seconds.
            hSize(10)
            hprint("° ", graph)
            hSize(8.5)
            hlocate(wiersz, kolumna - 0.5)
            ' Minutes and seconds use the same two-character indexing into ng; CByte is needed
            ' because ayaS is a Double.
            hprint(Mid(ng, CByte(2 * ayaS + 1), 2) + "' " + Mid(ng, 2 * ss + 1, 2) + """", graph)
        End If
        kredka(16)
    End Sub

End Module
