' Prints the text half of a horary chart reading onto a Graphics surface, using shared position,
' font and colour helpers and arrays filled elsewhere in the form. horror prints the element,
' day/night and attribute summary and sets wyraz. horasp1 reads wyraz to choose between the day
' and night element tables, so horror must run first for that test to match anything. horasp1
' prints one row per planet pair with aspect, orb, the direction stored in horkier by horkierunek
' and any mutual reception, advancing the shared row counters ij and ik3. hordom prints a folded
' distance with a label, and horrorbis prints the remaining horary checks, such as planets on the
' Ascendant and the state of the seventh-house ruler.
Option Strict Off
Option Explicit On

Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start-row multiplier for horrorbis: each unit moves its first line down by 3.4.
    ''' </summary>
    Private bemax As Integer
    ''' <summary>
    ''' The shown methods never touch this field, because horkierunek's parameter and horrorbis's
    ''' local of the same name shadow it.
    ''' </summary>
    Private ih As Short
    'kierunek wzajemny planet
    'żywioły dzienne
    'żywioły nocne

    Private Sub horasp1(ByVal graph As System.Drawing.Graphics)

        ' Digit tables indexed by da(...), which must be 1..12. A digit read from them is compared
        ' with a planet index j to detect a mutual element relation in day or night charts.
        zywd = "148514851485"
        zywn = "723572357235"
        Dim j As Byte
        For j = 1 To 12
            ' Skips the planet paired with itself. Index 6 is listed only when wysCer is set, and
            ' index 12 only when wysEri is set.
            If j <> Deklar.j And Not (j = 6 And Not wysCer) And Not (j = 12 And Not wysEri) Then
                ' ij counts printed rows and is not reset here, so rows continue below earlier
                ' output. Together with ik3 it gives the row 20.9 + 2*ij + ik3.
                ij = CShort(ij + 1)
                hSize(7.5!)
                hName("Astrolog1")
                hlocate(20.9 + 2 * ij + ik3, 2.2)
                barwa2(CByte(Deklar.j))
                hprint(Mid(pla, CInt(Deklar.j), 1), graph)
                hlocate(wiersz, 4.45)
                ' barwa1 and Mid(kk, ...) both use av+1, so av must be 0 or more and within kk's
                ' length.
                barwa1(av(Deklar.j, j) + 1)
                hprint(Mid(kk, av(Deklar.j, j) + 1, 1), graph)
                hlocate(wiersz, 6.25)
                barwa2(CByte(j))
                hprint(Mid(pla, CInt(j), 1), graph)
                ' When av is 1 and the checkbox is off, the two glyphs and the aspect symbol stay
                ' printed but the orb, direction and reception columns are skipped. ij has already
                ' been advanced, so the row is still used.
                If av(Deklar.j, CInt(j)) = 1 And Not frmHorPlan.chkPółsekstyl.Checked Then GoTo 45678
                kredka(16)
                hName("Arial")
                hlocate(20.8 + 2 * ij + ik3, 9.2)
                ' Takes a two-character field at 2*ay+1, e.g. ay = 3 gives characters 7 and 8.
                hprint(Mid(ng, 2 * ay(Deklar.j, CInt(j)) + 1, 2), graph)
                hSize(9.5!)
                hlocate(20.7 + 2 * ij + ik3, kolumna - 0.5)
                hprint(ChrW(176), graph)
                hSize(7.5!)
                hlocate(20.8 + 2 * ij + ik3, 13)
                hprint(aspapl(Deklar.j, CInt(j)), graph)
                hlocate(wiersz, 16.7)
                hprint(horkier(Deklar.j, CInt(j)), graph)
                hlocate(wiersz, 19)
                ' Only the first matching reception is printed, in this order: sign, element,
                ' decanate, period, exaltation.
                kredka(16)

                ' Mutual sign reception: each planet's da matches row 1 or 2 of the other's ds.
                If (ds(1, CInt(j)) = da(Deklar.j) Or ds(2, CInt(j)) = da(Deklar.j)) And (ds(1, CInt(Deklar.j)) = da(CInt(j)) Or ds(2, CInt(Deklar.j)) = da(CInt(j))) Then
                    hlocate(wiersz, 19.5)
                    hprint("znak", graph)
                ElseIf j < 8 And Deklar.j < 8 And wyraz = "dzień" And Val(Mid(zywd, da(Deklar.j), 1)) = j And Val(Mid(zywd, da(CInt(j)), 1)) = Deklar.j Then
                    hlocate(wiersz, 19.3)
                    hprint("żywioł", graph)
                ElseIf j < 8 And Deklar.j < 8 And wyraz = "noc" And Val(Mid(zywn, da(Deklar.j), 1)) = j And Val(Mid(zywn, da(CInt(j)), 1)) = Deklar.j Then
                    hlocate(wiersz, 19.3)
                    hprint("żywioł", graph)
                ElseIf de(Deklar.j) = j And de(CInt(j)) = Deklar.j Then
                    hlocate(wiersz, 18.4)
                    hprint("dekanat", graph)
                ElseIf j < 8 And Deklar.j < 8 And ho(Deklar.j) = j And ho(CInt(j)) = Deklar.j Then
                    hlocate(wiersz, 19.2)
                    hprint("okres", graph)
                ElseIf ds(3, Deklar.j) = da(CInt(j)) And ds(3, CInt(j)) = da(Deklar.j) Then
                    hprint("egzalt.", graph)
                ElseIf iDruk(9) = 0 And da(CInt(j)) = 3 And da(13) = ds(3, CInt(j)) Then
                    hprint("egzalt.", graph)
                ElseIf iDruk(9) = 0 And da(Deklar.j) = 3 And da(13) = ds(3, Deklar.j) Then
                    hprint("egzalt.", graph)
                End If
            End If
45678:
        Next j
        ' Each call shifts the next block down by one extra row unit.
        ik3 = CShort(ik3 + 1)
        kredka(16)

    End Sub
    ''' <summary>
    ''' Prints the distance between zet0 and s1(par), folded to 0..180 and rounded, followed by
    ''' wyraz1. With parametr "horbezdom", the label left by the previous call is reused.
    ''' </summary>
    Private Sub hordom(ByVal parametr As String, ByVal par As Integer, ByVal graph As System.Drawing.Graphics)
        Dim i As Byte
        If parametr <> "horbezdom" Then
            hName("Arial")
            ' ele2 is the 30-degree segment of zet0 (1..12 for 0 <= zet0 < 360), e.g. zet0 = 100
            ' gives 4.
            ele2 = Int(zet0 / 30) + 1
            For i = 1 To 12
                ' a - 360*Int(a/360) lands in 0..360 also for negative a, because Int rounds down
                ' (-90 gives 270). zet does not change inside the loop, which stops at the first i
                ' whose cusp offset from xx1(1) exceeds it; i = 1 never stops it, since its offset
                ' is 0.
                zet = zet0 - x(1) - 360 * Int((zet0 - x(1)) / 360)
                If zet < xx1(i) - xx1(1) - 360 * Int((xx1(i) - xx1(1)) / 360) Then Exit For
            Next i
            ' If no cusp stops the loop, i leaves it as 13, so ele1 is 12.
            ele1 = CInt(i - 1)
            ' The label is picked from ele2 mod 3 and ele1 mod 3. For example, ele2 = 4 and ele1 =
            ' 5 give 1 and 2, so "d / t".
            If ele2 - 3 * Int(ele2 / 3) = 1 Then
                If ele1 - 3 * Int(ele1 / 3) = 1 Then
                    wyraz1 = "h / d"
                ElseIf ele1 - 3 * Int(ele1 / 3) = 2 Then
                    wyraz1 = "d / t"
                ElseIf ele1 - 3 * Int(ele1 / 3) = 0 Then
                    wyraz1 = "t / m"
                End If
            ElseIf ele2 - 3 * Int(ele2 / 3) = 2 Then
                If ele1 - 3 * Int(ele1 / 3) = 1 Then
                    wyraz1 = "t / m"
                ElseIf ele1 - 3 * Int(ele1 / 3) = 2 Then
                    wyraz1 = "m / l"
                ElseIf ele1 - 3 * Int(ele1 / 3) = 0 Then
                    wyraz1 = "? /?"
                End If
            ElseIf ele2 - 3 * Int(ele2 / 3) = 0 Then
                If ele1 - 3 * Int(ele1 / 3) = 1 Then
                    wyraz1 = "d / t"
                ElseIf ele1 - 3 * Int(ele1 / 3) = 2 Then
                    wyraz1 = "t / m"
                ElseIf ele1 - 3 * Int(ele1 / 3) = 0 Then
                    wyraz1 = "m / l"
                End If
            End If

        End If

        zet = zet0 - s1(par) - 360 * Int((zet0 - s1(par)) / 360)
        ' Folding keeps the shorter arc, e.g. 300 becomes 60.
        If zet > 180 Then zet = 360 - zet
        ' CInt rounds halves to even, so 44.5 becomes 44.
        zet = CInt(zet)

        ' CShort(True) is -1, so the text starts half a unit left for two digits and one unit left
        ' for three, keeping numbers right-aligned.
        hlocate(wiersz, kolumna + 0.5 * CShort(zet >= 10) + 0.5 * CShort(zet >= 100))
        If zet < 100 Then
            ' Values below 100 come from two-character fields of nd, e.g. 45 reads characters 91
            ' and 92.
            hprint(Mid(nd, 2 * CShort(zet) + 1, 2) & " " & wyraz1, graph)
        Else
            hprint(Trim(zet.ToString) & " " & wyraz1, graph)
        End If

    End Sub
    ''' <summary>
    ''' The local s1 and w1 shadow any arrays of the same names, and the parameter ih shadows the
    ''' field. Only horkier(j, ih) is written, not horkier(ih, j).
    ''' </summary>
    Private Sub horkierunek(ByVal j As Short, ByVal ih As Short)
        '   s, w
        Dim s1(12) As Double
        Dim w1(12) As Double

        ' Distance between s and w of each planet, folded to 0..180.
        s1(j) = Math.Abs(s(j) - w(j))
        If s1(j) > 180 Then s1(j) = 360 - s1(j)
        s1(ih) = Math.Abs(s(ih) - w(ih))
        If s1(ih) > 180 Then s1(ih) = 360 - s1(ih)

        ' w1(j) is how far s(j) lies ahead of s(ih), measured forward through 0..360.
        w1(j) = s(j) - s(ih)
        w1(j) = w1(j) - 360 * Int(w1(j) / 360)
        w1(ih) = s(ih) - s(j)
        w1(ih) = w1(ih) - 360 * Int(w1(ih) / 360)

        ' "P" when the planet with the larger s-to-w distance is less than 180 ahead of the other;
        ' equal distances give "L". Example: s(j)=120, w(j)=40, s(ih)=100, w(ih)=105 give 80
        ' against 5 and w1(j)=20, so "P".
        If (s1(j) > s1(ih) And w1(j) < 180) Or (s1(ih) > s1(j) And w1(ih) < 180) Then
            horkier(j, ih) = "P"
        Else
            horkier(j, ih) = "L"
        End If
    End Sub


    ''' <summary>
    ''' After the summary it sets tabele to 0 and calls stopka, leaving wyraz and jy(1..3) set for
    ''' later readers.
    ''' </summary>
    Public Sub horror(ByVal graph As System.Drawing.Graphics)
        Dim zywioly, godziny, dniy, nazwy, godzpls, atrbuty As String
        godziny = "543213457887"
        dniy = "10024003"  'władca godzin dziennych
        nazwy = "02304010" 'władca godzin nocnych
        godzpls = "1432875" 'planetarne - to panujące
        zywioly = "ognia    ziemi    powietrzawody     "
        atrbuty = "14241032" 'atrybuty po indeksach
        Dim atrbut As String
        atrbut = "gorący i suchy   zimny i suchy    gorący i wilgotnyzimny i wilgotny "
        AktForm = 1
        kredka(16)
        hSize(9.0!)
        ' When orient And Not drukuj is True, CShort gives -1 and the block starts 10 rows lower.
        hlocate(wiersz + 3 - 10 * CShort(orient And Not drukuj), 1)
        ' da(13) is the 30-degree segment of xx1(1), e.g. xx1(1) = 75 gives 3.
        da(13) = CShort(Int(xx1(1) / 30) + 1)
        ' jy(1) is da(13) mod 4 with 0 turned into 4. This gives 1..4, which indexes the
        ' 9-character fields of zywioly and the 17-character fields of atrbut; e.g. da(13) = 8
        ' gives 4.
        jy(1) = CShort(da(13) - 4 * Int(CDbl(da(13)) / 4))
        If jy(1) = 0 Then jy(1) = CShort(jy(1) - 4 * CShort(jy(1) = 0))

        ' A forward distance from xx1(1) to s(1) above 180 selects dniy, otherwise nazwy. Both are
        ' indexed by the digit of godzpls at godzpl, so godzpl must be 1..7.
        If (s(1) - xx1(1)) - (360 * Int((s(1) - xx1(1)) / 360)) > 180 Then
            jy(2) = CShort(Val(Mid(dniy, CShort(Val(Mid(godzpls, godzpl, 1))), 1)))
            wyraz = "dzień"
        Else
            jy(2) = CShort(Val(Mid(nazwy, CShort(Val(Mid(godzpls, godzpl, 1))), 1)))
            wyraz = "noc"
        End If
        ' A zero digit also makes jy(1) and jy(2) differ, so the chart is then reported as not
        ' harmonized.
        If jy(2) = 0 Then
            hprint("Ascendent w żywiole " & Trim(Mid(zywioly, 9 * jy(1) - 8, 9)), graph)
            hprint("", graph)

            If wyraz = "noc" Then hprint("władca godz.pl.nie włada żywiołem nocnym", graph) Else hprint("władca godz.pl.nie włada żywiołem dziennym", graph)
            hprint("", graph)
        ElseIf jy(1) <> jy(2) Then

            hprint("Ascendent w żywiole " & Trim(Mid(zywioly, 9 * jy(1) - 8, 9)), graph)
            hprint("", graph)
            hprint("władca godz.pl. włada żywiolem " & Trim(Mid(zywioly, 9 * jy(2) - 8, 9)), graph)
            hprint("", graph)

        Else

            hprint("Ascendent w żywiole " & Trim(Mid(zywioly, 9 * jy(1) - 8, 9)), graph)
            hprint("", graph)

            hprint("władca godz.pl. włada tym samym żywiolem", graph)
            hprint("", graph)
        End If
        If wyraz = "dzień" Then
            If jy(1) = jy(2) Then hprint("horoskop dzienny zharmonizowany", graph) Else hprint("horoskop dzienny nie zharmonizowany", graph)
        ElseIf jy(1) = jy(2) Then
            hprint("horoskop nocny zharmonizowany", graph)
        Else
            hprint("horoskop nocny nie zharmonizowany", graph)
        End If
        hprint("", graph)
        hprint("władca Asc.", graph)
        hName("Astrolog1")
        hlocate(wiersz + 0.2, 10.5)
        ' The same digit of godziny picks the glyph in pla and its colour: 1 or 2 use colour 1,
        ' other digits colour 3.
        If Val(Mid(godziny, da(13), 1)) = 1 Or Val(Mid(godziny, da(13), 1)) = 2 Then
            barwa2(1)
        Else
            barwa2(3)
        End If
        hprint(Mid(pla, CShort(Val(Mid(godziny, da(13), 1))), 1), graph)
        hName("Arial")
        hlocate(wiersz - 0.2, 12.5)
        kredka(16)
        If Mid(godziny, da(13), 1) = Mid(godzpls, godzpl, 1) Then
            hprint(" =  władcy godz. planet.", graph)
        Else
            hprint(" <> władcy godz. planet.", graph)
        End If

        hName("Astrolog1")
        ' When the two rulers match, the glyph moves half a unit left, since CShort(True) is -1.
        hlocate(wiersz + 0.2, 31.5 + 0.5 * CShort(Mid(godziny, da(13), 1) = Mid(godzpls, godzpl, 1)))
        If godzpl = 1 Or godzpl = 4 Then
            barwa2(1)
        Else
            barwa2(3)
        End If
        hprint(Mid(pg, godzpl, 1), graph)
        hlocate(wiersz - 0.2, 33)
        kredka(16)
        hName("Arial")
        hprint("", graph)
        ' jy(3) is read from atrbuty through the same godzpls digit used for jy(2).
        jy(3) = CShort(Val(Mid(atrbuty, CShort(Val(Mid(godzpls, godzpl, 1))), 1)))
        If jy(1) <> jy(3) Then
            hprint("atrybut Ascendentu - " & Trim(Mid(atrbut, 17 * jy(1) - 16, 17)), graph)
            hprint("", graph)
            hprint("atrybut władcy godz. planetarnej - " & Trim(Mid(atrbut, 17 * jy(3) - 16, 17)), graph)
        Else
            hprint("atrybut Asc i władcy godz. planet. - " & Trim(Mid(atrbut, 17 * jy(3) - 16, 17)), graph)
            hprint("", graph)
        End If
        tabele = 0
        stopka(graph)

    End Sub
    ''' <summary>
    ''' Each check prints its sentence followed by a blank line. The planet-list checks report only
    ''' the first planet that qualifies.
    ''' </summary>
    Public Sub horrorbis(ByVal graph As System.Drawing.Graphics)
        'y1
        AktForm = 2
        kredka(16)
        hlocate(53.2 + 3.4 * bemax, 1)
        hName("Arial")
        hSize(9!)
        hprint("A n a l i z a   h o r a r n a :", graph)
        hprint("", graph)

        ' badajJałowy is called only when aw does not start with "e".
        If Strings.Left(aw, 1) <> "e" Then badajJałowy(graph)
        hprint(elle(0), graph)
        hprint("", graph)
        If s(2) >= 195 And s(2) <= 225 Then
            hprint("Księżyc jest w ""Via Combusta"".", graph)
            hprint("", graph)
        End If
        ' The degree of xx1(1) within its 30-degree segment: 0..3 counts as early, 27 and above as
        ' late.
        If xx1(1) - 30 * Int(xx1(1) / 30) <= 3 Then
            hprint("Ascendent znajduje się w początkowych 3 stopniach znaku.", graph)
            hprint("", graph)
        ElseIf xx1(1) - 30 * Int(xx1(1) / 30) >= 27 Then
            hprint("Ascendent znajduje się w końcowych 3 stopniach znaku.", graph)
            hprint("", graph)
        End If

        ' A forward distance from xx1(1) to s(8) below 1 or above 359 means within one degree on
        ' either side.
        If s(8) - xx1(1) - 360 * Int((s(8) - xx1(1)) / 360) < 1 Or s(8) - xx1(1) - 360 * Int((s(8) - xx1(1)) / 360) > 359 Then
            ' The retrograde message replaces the sign test, so the NIE line appears only when
            ' ka(8) is not 1.
            If ka(8) = 1 Then
                hprint("Saturn w retrogradacji jest na Ascendencie.", graph)
            ElseIf (da(8) > 2 And da(8) < 7) Or da(8) > 10 Then
                hprint("Saturn na Ascendencie w znaku ", graph)
                ' The glyph is raised by 0.2 and the next text lowered back by 0.2, keeping the
                ' baseline.
                hlocate(wiersz + 0.2, kolumna - 0.5)
                hName("Astrolog1")
                kredka(9)
                hprint(Mid(zzod, da(8), 1), graph)
                kredka(16)
                hlocate(wiersz - 0.2, kolumna - 0.5)
                hName("Arial")
                hprint(" potwierdza odpowiedź ", graph)
                hlocate(wiersz, kolumna - 0.5)
                kredka(12)
                hprint("NIE", graph)
                hlocate(wiersz, kolumna - 0.5)
                hprint(".", graph)
                kredka(16)
            End If
            hprint("", graph)

        End If
        ' AndAlso makes the sign test run only when the planet is within one degree.
        If (s(5) - xx1(1) - 360 * Int((s(5) - xx1(1)) / 360) < 1 Or s(5) - xx1(1) - 360 * Int((s(5) - xx1(1)) / 360) > 359) AndAlso ((da(5) > 2 And da(5) < 7) Or da(5) > 10) Then
            hprint("Mars na Ascendencie w znaku ", graph)
            hlocate(wiersz + 0.2, kolumna - 0.5)
            hName("Astrolog1")
            kredka(9)
            hprint(Mid(zzod, da(5), 1), graph)
            kredka(16)
            hlocate(wiersz - 0.2, kolumna - 0.5)
            hName("Arial")
            hprint(" potwierdza odpowiedź ", graph)
            kredka(12)
            hlocate(wiersz, kolumna - 0.5)
            hprint(" NIE", graph)
            kredka(16)
            hlocate(wiersz, kolumna - 0.5)
            hprint(".", graph)
            hprint("", graph)
        End If
        If (s(7) - xx1(1) - 360 * Int((s(7) - xx1(1)) / 360) < 1 Or s(7) - xx1(1) - 360 * Int((s(7) - xx1(1)) / 360) > 359) AndAlso ((da(7) > 2 And da(7) < 7) Or da(7) > 10) Then
            hprint("Jowisz na Ascendencie w znaku ", graph)
            hlocate(wiersz + 0.2, kolumna - 0.5)
            hName("Astrolog1")
            kredka(9)
            hprint(Mid(zzod, da(7), 1), graph)
            kredka(16)
            hlocate(wiersz - 0.2, kolumna - 0.5)
            hName("Arial")
            hprint(" potwierdza odpowiedź ", graph)
            kredka(10)
            hlocate(wiersz, kolumna - 0.5)
            hprint(" TAK", graph)
            hlocate(wiersz, kolumna - 0.5)
            kredka(16)
            hprint(".", graph)
            hprint("", graph)
        End If
        If (s(4) - xx1(1) - 360 * Int((s(4) - xx1(1)) / 360) < 1 Or s(4) - xx1(1) - 360 * Int((s(4) - xx1(1)) / 360) > 359) AndAlso ((da(4) > 2 And da(4) < 7) Or da(4) > 10) Then
            kredka(16)
            hprint("Wenus na Ascendencie w znaku ", graph)
            hlocate(wiersz + 0.2, kolumna - 0.5)
            hName("Astrolog1")
            kredka(9)
            hprint(Mid(zzod, da(4), 1), graph)
            kredka(16)
            hlocate(wiersz - 0.2, kolumna - 0.5)
            hName("Arial")
            hprint(" potwierdza odpowiedź ", graph)
            kredka(10)
            hlocate(wiersz, kolumna - 0.5)
            hprint(" TAK", graph)
            kredka(16)
            hlocate(wiersz, kolumna - 0.5)
            hprint(".", graph)
            hprint("", graph)
        End If
        If (fi(8) = 7) Then
            hprint("Saturn znajduje się w 7 domu.", graph)
            hprint("", graph)
        End If
        ' Forward distance from the point opposite xx1(1) to s(8); within one degree of 0, 90, 180
        ' or 270 counts. Example: xx1(1)=10 and s(8)=280.5 give 90.5, which is reported.
        y1 = s(8) - (xx1(1) + 180) - 360 * Int((s(8) - (xx1(1) + 180)) / 360)
        If (y1 < 1 Or y1 > 359 Or (y1 > 89 And y1 < 91) Or (y1 > 179 And y1 < 181) Or (y1 > 269 And y1 < 271)) Then
            hprint("Szczyt 7 domu jest źle aspektowany przez Saturna.", graph)
            hprint("", graph)
        End If
        ' y1 is reused for the opposite segment: da(13) above 6 loses 6 and below 7 gains 6, e.g.
        ' 3 gives 9 and 9 gives 3.
        y1 = da(13) + 6 * CShort(da(13) > 6) - 6 * CShort(da(13) < 7)
        Dim j As Short
        For j = 1 To 12
            ' Only the first planet with y1 in ds row 1 or 2 and ka equal to 1 is reported.
            If (ds(1, CInt(j)) = y1 Or ds(2, CInt(j)) = y1) AndAlso ka(CInt(j)) = 1 Then
                hprint("Władca 7 domu ", graph)
                hName("Astrolog1")
                hlocate(wiersz + 0.2, kolumna - 0.5)
                barwa2(CByte(j))
                hprint(Mid(pla, CInt(j), 1), graph)
                hlocate(wiersz - 0.2, kolumna - 0.5)
                hName("Arial")
                kredka(16)
                hprint(" jest w retrogradacji.", graph)
                hprint("", graph)
                Exit For
            End If
        Next j
        ' Uses the shared index i, not a value found here. Values of 13 and above skip both
        ' messages, and detriment (ds rows 4 or 5) is checked before fall (ds row 6).
        If i < 13 Then
            If ds(4, CInt(i)) = da(CInt(i)) Or ds(5, CInt(i)) = da(CInt(i)) Then
                hprint("Władca 7 domu ", graph)
                hName("Astrolog1")
                hlocate(wiersz + 0.2, kolumna - 0.5)
                barwa2(CByte(i))
                hprint(Mid(pla, CInt(i), 1), graph)
                hlocate(wiersz - 0.2, kolumna - 0.5)
                hName("Arial")
                kredka(16)
                hprint(" jest w detrymencie.", graph)
                hprint("", graph)
            ElseIf ds(6, CInt(i)) = da(CInt(i)) Then
                hprint("Władca 7 domu ", graph)
                hName("Astrolog1")
                hlocate(wiersz + 0.2, kolumna - 0.5)
                barwa2(CByte(i))
                hprint(Mid(pla, CInt(i), 1), graph)
                hlocate(wiersz - 0.2, kolumna - 0.5)
                hName("Arial")
                kredka(16)
                hprint(" jest w upadku.", graph)
                hprint("", graph)
            End If
        End If
        Dim ih As Short
        ' Planets 2 to 12 that have da(13) in ds row 1 or 2 are tested against s(1).
        For ih = 2 To 12
            If ds(1, CInt(ih)) = da(13) Or ds(2, CInt(ih)) = da(13) Then
                y1 = s(ih) - s(1) - 360 * Int((s(ih) - s(1)) / 360)
                ' Counts within 8.5 degrees on either side, except within 17 arc minutes (359 +
                ' 43/60 is 360 - 17/60). Example: s(1)=100 and s(ih)=105 give 5, which is
                ' reported, while s(ih)=100.2 gives 0.2, which is excluded.
                If (y1 <= 8.5 Or y1 >= 351.5) And Not (y1 <= 17 / 60 Or y1 >= 359 + 43 / 60) Then
                    hprint("Władca Ascendentu ", graph)
                    hName("Astrolog1")
                    hlocate(wiersz + 0.2, kolumna - 0.5)
                    barwa2(CByte(ih))
                    hprint(Mid(pla, CInt(ih), 1), graph)
                    hlocate(wiersz - 0.2, kolumna - 0.5)
                    hName("Arial")
                    kredka(16)
                    hprint(" jest ""spalony"".", graph)
                    hprint("", graph)
                    Exit For
                End If
            End If
        Next ih
    End Sub
End Class
