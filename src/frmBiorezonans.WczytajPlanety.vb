' Computes a Human Design chart for the stored person and shows it on the form. Positions for two
' moments are obtained through datybiez, czasgw and pozycje, with solar and badd/badg/badf run
' between the two passes. Each body's longitude in s() is split into a 64-segment wheel with line,
' colour, tone and base subdivisions, written to two grids, and used to colour the gate labels.
' The coloured gates are then read back to mark centres, join channels and group the joined
' centres. From these the type, strategy, authority, profile and definition boxes are filled. Most
' state lives in form-level fields shared with the helpers, and the steps must run in the order
' shown.
Imports System.Environment

Partial Public Class frmBiorezonans
    Inherits Form

    ''' <summary>
    ''' Reads label colours to decide channels, so every unlit gate label must start with BackColor
    ''' exactly Color.White before the call.
    ''' </summary>
    Private Sub wczytajPlanety()
        ' labH, hexLab and linLab each hold 64 labels, indexed by the gate code minus one, so code
        ' 1 is index 0 and code 64 is index 63.
        Dim labH() As Label = {lbl1, lbl2, lbl3, lbl4, lbl5, lbl6, lbl7, lbl8, lbl9, lbl10, lbl11, lbl12, lbl13,
                               lbl14, lbl15, lbl16, lbl17, lbl18, lbl19, lbl20, lbl21, lbl22, lbl23, lbl24, lbl25, lbl26, lbl27,
                               lbl28, lbl29, lbl30, lbl31, lbl32, lbl33, lbl34, lbl35, lbl36, lbl37, lbl38, lbl39, lbl40, lbl41,
                               lbl42, lbl43, lbl44, lbl45, lbl46, lbl47, lbl48, lbl49, lbl50, lbl51, lbl52, lbl53, lbl54, lbl55,
                               lbl56, lbl57, lbl58, lbl59, lbl60, lbl61, lbl62, lbl63, lbl64}
        Dim hexLab() As Label = {hex1, hex2, hex3, hex4, hex5, hex6, hex7, hex8, hex9, hex10, hex11, hex12, hex13,
                               hex14, hex15, hex16, hex17, hex18, hex19, hex20, hex21, hex22, hex23, hex24, hex25, hex26, hex27,
                               hex28, hex29, hex30, hex31, hex32, hex33, hex34, hex35, hex36, hex37, hex38, hex39, hex40, hex41,
                               hex42, hex43, hex44, hex45, hex46, hex47, hex48, hex49, hex50, hex51, hex52, hex53, hex54, hex55,
                               hex56, hex57, hex58, hex59, hex60, hex61, hex62, hex63, hex64}
        Dim linLab() As Label = {lin1, lin2, lin3, lin4, lin5, lin6, lin7, lin8, lin9, lin10, lin11, lin12, lin13,
                               lin14, lin15, lin16, lin17, lin18, lin19, lin20, lin21, lin22, lin23, lin24, lin25, lin26, lin27,
                               lin28, lin29, lin30, lin31, lin32, lin33, lin34, lin35, lin36, lin37, lin38, lin39, lin40, lin41,
                               lin42, lin43, lin44, lin45, lin46, lin47, lin48, lin49, lin50, lin51, lin52, lin53, lin54, lin55,
                               lin56, lin57, lin58, lin59, lin60, lin61, lin62, lin63, lin64}
        ' fraCentr(k - 1) is the box for centre k, the centre whose code pairs are listed in
        ' para(k).
        Dim fraCentr() As GroupBox = {fraCentrum1, fraCentrum2, fraCentrum3, fraCentrum4, fraCentrum5, fraCentrum6, fraCentrum7, fraCentrum8, fraCentrum9}
        Dim k, t, i, o, p, ooo As Integer
        Dim opis As String = Nothing
        Dim BRAMA As String = Nothing
        ' The working date fields are reloaded from their saved copies, so each run starts from
        ' the stored input.
        y = ypam
        m = mpam
        d = dpam
        g = gpam
        f = fpam
        skd = skdpam
        sc = scpam
        lblOsoba.Text = imienazw
        datybiez()
        ' sc picks the time-scale suffix: "m", "0", "1" and "2" have fixed texts, and any other
        ' value is shown as "SC " plus the value.
        If sc = "m" Then
            opis = "cz.m."
        ElseIf sc = "0" Then
            opis = "UT"
        ElseIf sc = "1" Then
            opis = "CŚE"
        ElseIf sc = "2" Then
            opis = "CWE"
        Else
            opis = "SC " & sc
        End If
        lblData.Text = databiez & " " & opis
        ' opis is reused here to carry the print-format date for the print title.
        opis = databiezPDF
        formDruk = "Human Design Obliczenia " & nazwimie & " " & opis
        czasgw()
        pozycje("")
        ' Point opposite body 1, reduced to [0, 360) by x - 360*Int(x/360). Int floors, so
        ' negative sums also land in range; for example 250 + 180 = 430 becomes 70.
        s(19) = s(1) + 180 : s(19) = s(19) - 360 * Int(s(19) / 360)
        sA(1) = s(1)
        ' Each para(k) is a run of 4-character groups: the first two characters are one gate code
        ' and the last two are its partner. para(1) has length 12, so it holds 3 groups.
        para(1) = "6447612463 4"
        para(2) = "47642461 463176243231156"
        para(3) = "6217234356111648205720343536122231 7 8 133134521"
        para(4) = " 731 1 813331057103415 5 21446292551"
        para(5) = "2145512526444037"
        para(6) = "365622123740 659491955393041"
        para(7) = "48165720571044265027325428381858"
        para(8) = " 51514 2294634203410275059 64253 360 952"
        para(9) = "534260 352 9543238285818194939554130"
        ' Bodies are taken in a fixed order. k = 1..14 is the first pass and goes to dgvTabela2 in
        ' green. k = 20..33 is the second pass and goes to dgvTabela1 in red. Each pass covers
        ' bodies 1, 19, 2, 15, 18, 3, 4, 5 and 7..11, which is 13 rows, and body 6 is never
        ' processed.
        For k = 1 To 38
            ' k = 9, 15..19, 28 and 34..38 jump straight to Next, so they produce no row.
            If k = 9 Or (k > 14 And k < 20) Or k = 28 Or k > 33 Then : GoTo 1090
            ElseIf k = 1 Then : i = k
            ElseIf k = 2 Then : i = 19
            ElseIf k = 3 Then : i = 2
            ElseIf k = 4 Then : i = 15
            ElseIf k = 5 Then : i = 18
            ElseIf k > 5 And k < 16 Then : i = k - 3
            ElseIf k > 17 And k < 20 Then : i = k - 2
            ElseIf k = 20 Then
                ' The second pass starts from s(1) moved back 88 degrees (352/4) and normalised. k
                ' = 20 and 21 run before the recomputation at k = 22, so they use s(1) from the
                ' first pass.
                i = 1
                s(i) = s(i) - 352.0 / 4 : s(i) = s(i) - 360 * Int(s(i) / 360)
            ElseIf k = 21 Then : i = 19 : s(i) = s(1) + 180 : s(i) = s(i) - 360 * Int(s(i) / 360)
            ElseIf k = 22 Then
                ' From here on the second moment's state is rebuilt: solar and the bad* steps run,
                ' then the date, time and positions are recomputed, so k = 22 onwards read fresh
                ' values from s().
                solar("")
                badd()
                badg()
                badf()
                datybiez()
                lblDataW.Text = databiez
                If sc = "m" Then
                    lblDataW.Text = databiez & " " & "cz.m."
                Else
                    lblDataW.Text = databiez & " " & "UT"
                End If
                czasgw()
                pozycje("")
                i = 2
            ElseIf k = 23 Then : i = 15
            ElseIf k = 24 Then : i = 18
            ElseIf k > 24 And k < 35 Then : i = k - 22
            ElseIf k > 36 Then : i = k - 21
            End If
            ' Splits the longitude into whole degrees, minutes, seconds and tenths of a second.
            ' For example, 12.5 gives 12°, 30', 0" and 0.
            x1 = Int(s(i))
            y1 = (s(i) - x1) * 60
            z1 = (y1 - Int(y1)) * 60
            z0 = Int((z1 - Int(z1)) * 10)
            y1 = Int(y1)
            z1 = Int(z1)
            ' The wheel starts at 330.125 degrees, so smaller values get 360 added and droga falls
            ' in [0, 360). s(i) itself keeps the shifted value.
            If s(i) < 330.125 Then
                s(i) = s(i) + 360
            End If
            droga = s(i) - 330.125
            ' 5.625 is 360/64, one segment per gate. Each lower level divides the previous step
            ' into 6 (line, colour, tone) or 5 (base), and every index is floored, so it is
            ' 0-based.
            krok = 5.625
            hexa = Int(droga / krok)
            droga1 = droga - (krok * hexa)
            krok1 = krok / 6
            line = droga1 / krok1
            linia = Int(line)
            droga2 = droga1 - (linia * krok1)
            krok2 = krok1 / 6
            colorek = droga2 / krok2
            kolor = Int(colorek)
            droga3 = droga2 - (kolor * krok2)
            krok3 = krok2 / 6
            tone = droga3 / krok3
            ton = Int(tone)
            droga4 = droga3 - (ton * krok3)
            krok4 = krok3 / 5
            base = droga4 / krok4
            baza = Int(base)
            ' Minutes and seconds are shown as the two-character entry of ng at position
            ' 2*value+1.
            pozPla(i) = x1.ToString & "°" & Mid(ng, CByte(2 * y1 + 1), 2) & "' " & Mid(ng, CByte(2 * z1 + 1), 2) & Chr(34) & "." & z0.ToString
            ' Val reads the leading degree number, and spaces pad it to three characters so the
            ' columns line up.
            If Val(pozPla(i)) < 10 Then
                pozPla(i) = "  " & pozPla(i)
            ElseIf Val(pozPla(i)) < 100 Then
                pozPla(i) = " " & pozPla(i)
            End If
            ' The first pass fills dgvTabela2 and the second fills dgvTabela1. Body 19 has a fixed
            ' name and symbol; other bodies take a trimmed 7-character slot of planetyy and
            ' character i of pla4.
            If i < 19 And k < 20 Then
                dgvTabela2.Rows.Add(Trim(Mid(planetyy, 7 * i - 6, 7)), Mid(pla4, i, 1),
                                pozPla(i), Mid(heksagramy, 2 * hexa + 1, 2), (linia + 1).ToString, (kolor + 1).ToString,
                                (ton + 1).ToString, (baza + 1).ToString)
            ElseIf i = 19 And k < 20 Then
                dgvTabela2.Rows.Add("Ziemia", ">", pozPla(i),
                                Mid(heksagramy, 2 * hexa + 1, 2), (linia + 1).ToString, (kolor + 1).ToString,
                                (ton + 1).ToString, (baza + 1).ToString)
            ElseIf i < 19 And k > 19 Then
                dgvTabela1.Rows.Add(Trim(Mid(planetyy, 7 * i - 6, 7)), Mid(pla4, i, 1),
                                pozPla(i), Mid(heksagramy, 2 * hexa + 1, 2), (linia + 1).ToString, (kolor + 1).ToString,
                                (ton + 1).ToString, (baza + 1).ToString)
            ElseIf i = 19 And k > 19 Then
                dgvTabela1.Rows.Add("Ziemia", ">", pozPla(i),
                                Mid(heksagramy, 2 * hexa + 1, 2), (linia + 1).ToString, (kolor + 1).ToString,
                                (ton + 1).ToString, (baza + 1).ToString)
            End If
            ' hexagramy is kept as a list of unique 2-character codes sorted ascending by numeric
            ' value.
            hexagram = Mid(heksagramy, 2 * hexa + 1, 2)
            ' The first body starts the list, marks its gate green, and gives BRAMA its line
            ' number.
            If k = 1 Then
                hexagramy = hexagram : labH(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                labH(Val(hexagram) - 1).ForeColor = Color.FromArgb(255, 255, 255)
                hexLab(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                hexLab(Val(hexagram) - 1).ForeColor = Color.FromArgb(255, 255, 255)
                linLab(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0) : BRAMA = (linia + 1).ToString
                ' Gates 10, 20, 34 and 57 each have an extra label (lin10a, lin20a, hex34a/lin34a,
                ' hex57a/lin57a) that is given the same colours.
                If Val(hexagram) = 10 Then : lin10a.BackColor = Color.FromArgb(0, 128, 0) : End If
                If Val(hexagram) = 20 Then : lin20a.BackColor = Color.FromArgb(0, 128, 0) : End If
                If Val(hexagram) = 34 Then
                    hex34a.BackColor = Color.FromArgb(0, 128, 0) : hex34a.ForeColor = Color.FromArgb(255, 255, 255)
                    lin34a.BackColor = Color.FromArgb(0, 128, 0)
                End If
                If Val(hexagram) = 57 Then
                    hex57a.BackColor = Color.FromArgb(0, 128, 0) : hex57a.ForeColor = Color.FromArgb(255, 255, 255)
                    lin57a.BackColor = Color.FromArgb(0, 128, 0)
                End If
            Else
                For t = 1 To k
                    ' Example: with list "1020", code "15" is not below 10 at t = 1 but is below
                    ' 20 at t = 2, so the list becomes "101520".
                    If Val(hexagram) < Val(Mid(hexagramy, 2 * t - 1, 2)) Then
                        If t = 1 Then : hexagramy = hexagram + hexagramy
                        Else : hexagramy = Strings.Left(hexagramy, 2 * (t - 1)) & hexagram & Strings.Right(hexagramy, Len(hexagramy) - 2 * (t - 1))
                        End If
                        ' A new gate is coloured by its pass: green for the first pass, red for
                        ' the second.
                        If k < 20 Then
                            labH(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                            hexLab(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                            linLab(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                            If Val(hexagram) = 10 Then : lin10a.BackColor = Color.FromArgb(0, 128, 0) : End If
                            If Val(hexagram) = 20 Then : lin20a.BackColor = Color.FromArgb(0, 128, 0) : End If
                            If Val(hexagram) = 34 Then
                                hex34a.BackColor = Color.FromArgb(0, 128, 0) : hex34a.ForeColor = Color.FromArgb(255, 255, 255)
                                lin34a.BackColor = Color.FromArgb(0, 128, 0)
                            End If
                            If Val(hexagram) = 57 Then
                                hex57a.BackColor = Color.FromArgb(0, 128, 0) : hex57a.ForeColor = Color.FromArgb(255, 255, 255)
                                lin57a.BackColor = Color.FromArgb(0, 128, 0)
                            End If
                        Else
                            labH(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 0, 0)
                            hexLab(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 0, 0)
                            linLab(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 0, 0)
                            If Val(hexagram) = 10 Then : lin10a.BackColor = Color.FromArgb(255, 0, 0) : End If
                            If Val(hexagram) = 20 Then : lin20a.BackColor = Color.FromArgb(255, 0, 0) : End If
                            If Val(hexagram) = 34 Then
                                hex34a.BackColor = Color.FromArgb(255, 0, 0) : hex34a.ForeColor = Color.FromArgb(255, 255, 255)
                                lin34a.BackColor = Color.FromArgb(255, 0, 0)
                            End If
                            If Val(hexagram) = 57 Then
                                hex57a.BackColor = Color.FromArgb(255, 0, 0) : hex57a.ForeColor = Color.FromArgb(255, 255, 255)
                                lin57a.BackColor = Color.FromArgb(255, 0, 0)
                            End If
                        End If
                        ' Green and red gates get white text on the gate and hex labels.
                        labH(Val(hexagram) - 1).ForeColor = Color.FromArgb(255, 255, 255)
                        hexLab(Val(hexagram) - 1).ForeColor = Color.FromArgb(255, 255, 255) : Exit For
                    ElseIf hexagram = Mid(hexagramy, 2 * t - 1, 2) Then
                        If labH(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0) And k > 19 Then
                            labH(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 255, 0) : labH(Val(hexagram) - 1).ForeColor = Color.FromArgb(0, 0, 0)
                            hexLab(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 255, 0) : hexLab(Val(hexagram) - 1).ForeColor = Color.FromArgb(0, 0, 0)
                            linLab(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 255, 0)
                            If Val(hexagram) = 10 Then : lin10a.BackColor = Color.FromArgb(255, 255, 0) : End If
                            If Val(hexagram) = 20 Then : lin20a.BackColor = Color.FromArgb(255, 255, 0) : End If
                            If Val(hexagram) = 34 Then
                                hex34a.BackColor = Color.FromArgb(255, 255, 0) : hex34a.ForeColor = Color.FromArgb(0, 0, 0)
                                lin34a.BackColor = Color.FromArgb(255, 255, 0)
                            End If
                            If Val(hexagram) = 57 Then
                                hex57a.BackColor = Color.FromArgb(255, 255, 0) : hex57a.ForeColor = Color.FromArgb(0, 0, 0)
                                lin57a.BackColor = Color.FromArgb(255, 255, 0)
                            End If
                        End If : Exit For
                    End If
                Next
                ' The code is larger than every listed code, so it goes at the end.
                If t = k + 1 Then
                    hexagramy = hexagramy & hexagram
                    If k < 20 Then
                        labH(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                        hexLab(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                        linLab(Val(hexagram) - 1).BackColor = Color.FromArgb(0, 128, 0)
                        If Val(hexagram) = 10 Then : lin10a.BackColor = Color.FromArgb(0, 128, 0) : End If
                        If Val(hexagram) = 20 Then : lin20a.BackColor = Color.FromArgb(0, 128, 0) : End If
                        If Val(hexagram) = 34 Then
                            hex34a.BackColor = Color.FromArgb(0, 128, 0) : hex34a.ForeColor = Color.FromArgb(255, 255, 255)
                            lin34a.BackColor = Color.FromArgb(0, 128, 0)
                        End If
                        If Val(hexagram) = 57 Then
                            hex57a.BackColor = Color.FromArgb(0, 128, 0) : hex57a.ForeColor = Color.FromArgb(255, 255, 255)
                            lin57a.BackColor = Color.FromArgb(0, 128, 0)
                        End If
                    Else
                        labH(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 0, 0)
                        hexLab(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 0, 0)
                        linLab(Val(hexagram) - 1).BackColor = Color.FromArgb(255, 0, 0)
                        If Val(hexagram) = 10 Then : lin10a.BackColor = Color.FromArgb(255, 0, 0) : End If
                        If Val(hexagram) = 20 Then : lin20a.BackColor = Color.FromArgb(255, 0, 0) : End If
                        If Val(hexagram) = 34 Then
                            hex34a.BackColor = Color.FromArgb(255, 0, 0) : hex34a.ForeColor = Color.FromArgb(255, 255, 255)
                            lin34a.BackColor = Color.FromArgb(255, 0, 0)
                        End If
                        If Val(hexagram) = 57 Then
                            hex57a.BackColor = Color.FromArgb(255, 0, 0) : hex57a.ForeColor = Color.FromArgb(255, 255, 255)
                            lin57a.BackColor = Color.FromArgb(255, 0, 0)
                        End If
                    End If
                    labH(Val(hexagram) - 1).ForeColor = Color.FromArgb(255, 255, 255)
                    hexLab(Val(hexagram) - 1).ForeColor = Color.FromArgb(255, 255, 255)
                End If
                If k = 20 Then : BRAMA = BRAMA & " / " & (linia + 1).ToString : End If
            End If
1090:   Next
        ' bramy keeps the final sorted code list for the centre search below, and ooo is the
        ' number of codes in it.
        txtBramy.Text = Nothing : bramy = hexagramy : ooo = Len(hexagramy) / 2
        For k = 1 To ooo
            txtBramy.Text = txtBramy.Text & Mid(hexagramy, 2 * k - 1, 2) & "  "
        Next
        ' ok becomes True once any centre matches. The type and authority checks read it as "at
        ' least one centre defined".
        ok = False
        For k = 1 To 9
            centro(k) = False
            ' Splits para(k) into wyrazL (the left codes) and wyrazP (the right codes), two
            ' characters each, so entry p of one pairs with entry p of the other.
            i = Len(para(k)) / 4 : wyrazL = Nothing : wyrazP = Nothing
            For t = 1 To i
                wyrazL = wyrazL & Mid(para(k), 4 * t - 3, 2)
                wyrazP = wyrazP & Mid(para(k), 4 * t - 1, 2)
            Next
            ' Every ordered pair of active codes, including a code with itself, is tested against
            ' each listed pair. The test compares exact two-character text, so the order within a
            ' pair matters.
            For t = 1 To Len(bramy) / 2
                wyraz1 = Mid(bramy, 2 * t - 1, 2)
                For o = 1 To Len(bramy) / 2
                    wyraz2 = Mid(bramy, 2 * o - 1, 2)
                    For p = 1 To i
                        If wyraz1 = Mid(wyrazL, 2 * p - 1, 2) And wyraz2 = Mid(wyrazP, 2 * p - 1, 2) Then
                            ' Box colours: centres 1 and 4 are light yellow, 2 is light green, 5
                            ' and 8 are light red, and 3, 6, 7 and 9 are Peru. The type checks
                            ' below depend on these exact colours.
                            If k = 1 Or k = 4 Then : fraCentr(k - 1).BackColor = Color.FromArgb(255, 255, 128)
                            ElseIf k = 2 Then : fraCentr(k - 1).BackColor = Color.FromArgb(128, 255, 128)
                            ElseIf k = 5 Or k = 8 Then : fraCentr(k - 1).BackColor = Color.FromArgb(255, 128, 128)
                            Else : fraCentr(k - 1).BackColor = Color.Peru
                            End If
                            ' Exit For leaves only the p loop, so ile rises once for each matching
                            ' code pair, not once per centre. ile is not reset in this method.
                            centro(k) = True : ile = ile + 1 : ok = True : Exit For
                        End If
                    Next
                Next
            Next
        Next
        ' A channel joins two centres when both of its gate labels are coloured, in any of green,
        ' red or yellow. Color equality also compares whether a colour is named, so an unlit label
        ' must hold Color.White itself.
        If (lbl64.BackColor <> Color.White And lbl47.BackColor <> Color.White) Or
            (lbl61.BackColor <> Color.White And lbl24.BackColor <> Color.White) Or
            (lbl63.BackColor <> Color.White And lbl4.BackColor <> Color.White) Then
            centrum(1, 2) = True
        End If
        If (lbl17.BackColor <> Color.White And lbl62.BackColor <> Color.White) Or
            (lbl43.BackColor <> Color.White And lbl23.BackColor <> Color.White) Or
            (lbl11.BackColor <> Color.White And lbl56.BackColor <> Color.White) Then
            centrum(2, 3) = True
        End If
        If (lbl8.BackColor <> Color.White And lbl1.BackColor <> Color.White) Or
            (lbl31.BackColor <> Color.White And lbl7.BackColor <> Color.White) Or
            (lbl33.BackColor <> Color.White And lbl13.BackColor <> Color.White) Then
            centrum(3, 4) = True
        End If
        If lbl45.BackColor <> Color.White And lbl21.BackColor <> Color.White Then
            centrum(3, 5) = True
        End If
        If (lbl35.BackColor <> Color.White And lbl36.BackColor <> Color.White) Or
            (lbl12.BackColor <> Color.White And lbl22.BackColor <> Color.White) Then
            centrum(3, 6) = True
        End If
        If (lbl16.BackColor <> Color.White And lbl48.BackColor <> Color.White) Or
            (lbl20.BackColor <> Color.White And lbl57.BackColor <> Color.White) Then
            centrum(3, 7) = True
        End If
        If lbl20.BackColor <> Color.White And lbl34.BackColor <> Color.White Then
            centrum(3, 8) = True
        End If
        If lbl25.BackColor <> Color.White And lbl51.BackColor <> Color.White Then
            centrum(4, 5) = True
        End If
        If lbl10.BackColor <> Color.White And lbl57.BackColor <> Color.White Then
            centrum(4, 7) = True
        End If
        If (lbl10.BackColor <> Color.White And lbl34.BackColor <> Color.White) Or
            (lbl15.BackColor <> Color.White And lbl5.BackColor <> Color.White) Or
            (lbl2.BackColor <> Color.White And lbl14.BackColor <> Color.White) Or
            (lbl46.BackColor <> Color.White And lbl29.BackColor <> Color.White) Then
            centrum(4, 8) = True
        End If
        If lbl40.BackColor <> Color.White And lbl37.BackColor <> Color.White Then
            centrum(5, 6) = True
        End If
        If lbl26.BackColor <> Color.White And lbl44.BackColor <> Color.White Then
            centrum(5, 7) = True
        End If
        If lbl6.BackColor <> Color.White And lbl59.BackColor <> Color.White Then
            centrum(6, 8) = True
        End If
        If (lbl49.BackColor <> Color.White And lbl19.BackColor <> Color.White) Or
            (lbl55.BackColor <> Color.White And lbl39.BackColor <> Color.White) Or
            (lbl30.BackColor <> Color.White And lbl41.BackColor <> Color.White) Then
            centrum(6, 9) = True
        End If
        If lbl50.BackColor <> Color.White And lbl27.BackColor <> Color.White Then
            centrum(7, 8) = True
        End If
        If (lbl54.BackColor <> Color.White And lbl32.BackColor <> Color.White) Or
            (lbl38.BackColor <> Color.White And lbl28.BackColor <> Color.White) Or
            (lbl58.BackColor <> Color.White And lbl18.BackColor <> Color.White) Then
            centrum(7, 9) = True
        End If
        If (lbl53.BackColor <> Color.White And lbl42.BackColor <> Color.White) Or
            (lbl60.BackColor <> Color.White And lbl3.BackColor <> Color.White) Or
            (lbl52.BackColor <> Color.White And lbl9.BackColor <> Color.White) Then
            centrum(8, 9) = True
        End If
        ' Centres joined through another centre count as joined too, so every centre of one
        ' connected set is paired with the lowest one.
        For o = 1 To 9
            For k = 1 To 8
                For t = k + 1 To 9
                    If (centrum(k, o) Or centrum(o, k)) And (centrum(o, t) Or centrum(t, o)) Then centrum(k, t) = True
                Next
            Next
        Next
        ' Joined pairs are grouped into defin(1..4) as strings of centre digits. A pair joins the
        ' first group that is empty or already holds k, which is the group of k's connected set.
        ' centrum and defin are not cleared in this method.
        For k = 1 To 8
            For t = k + 1 To 9
                If centrum(k, t) Then
                    For i = 1 To 4
                        jest = 0
                        If defin(i) = Nothing Then
                            defin(i) = defin(i) & k.ToString & t.ToString : jest = -1
                        Else
                            For p = 1 To Len(defin(i))
                                If defin(i) = Nothing Then
                                    defin(i) = defin(i) & k.ToString & t.ToString : jest = -1
                                ElseIf Mid(defin(i), p, 1) = k Then
                                    ' Looks for t in the group that contains k. If the For runs
                                    ' out without Exit For, o ends at Len + 1, and only then is t
                                    ' appended.
                                    For o = 1 To Len(defin(i))
                                        If Mid(defin(i), o, 1) = t Then
                                            jest = -1 : Exit For
                                        End If
                                    Next
                                    If o = Len(defin(i)) + 1 Then
                                        defin(i) = defin(i) & t.ToString : jest = -1
                                    End If
                                End If
                            Next
                        End If
                        If jest = -1 Then : Exit For : End If
                    Next
                End If
            Next
        Next
        ' A light-red centre 8 box means centre 8 is defined. Note that centre 5 shares this
        ' colour, but only fraCentrum8 is checked here.
        If fraCentrum8.BackColor = Color.FromArgb(255, 128, 128) Then
            ' Any of these four coloured pairs gives the first result at once; otherwise a Peru
            ' centre 7 with 16/48 or 20/57 lit also needs one of the six pairs below.
            If (lbl20.BackColor <> Color.White And lbl34.BackColor <> Color.White) Or
                (lbl21.BackColor <> Color.White And lbl45.BackColor <> Color.White) Or
                (lbl22.BackColor <> Color.White And lbl12.BackColor <> Color.White) Or
                (lbl36.BackColor <> Color.White And lbl35.BackColor <> Color.White) Then
                txtTyp.Text = "MANIFESTUJĄCY GENERATOR"
            ElseIf fraCentrum7.BackColor = Color.Peru And ((lbl16.BackColor <> Color.White And
                lbl48.BackColor <> Color.White) Or (lbl20.BackColor <> Color.White And
                lbl57.BackColor <> Color.White)) Then
                If (lbl10.BackColor <> Color.White And lbl57.BackColor <> Color.White) Or
                (lbl26.BackColor <> Color.White And lbl44.BackColor <> Color.White) Or
                (lbl50.BackColor <> Color.White And lbl27.BackColor <> Color.White) Or
                (lbl32.BackColor <> Color.White And lbl54.BackColor <> Color.White) Or
                (lbl28.BackColor <> Color.White And lbl38.BackColor <> Color.White) Or
                (lbl18.BackColor <> Color.White And lbl58.BackColor <> Color.White) Then
                    txtTyp.Text = "MANIFESTUJĄCY GENERATOR"
                Else
                    txtTyp.Text = "GENERATOR"
                End If
            Else
                txtTyp.Text = "GENERATOR"
            End If
            txtStrategia.Text = "Odpowiadanie"
            txtMotyw.Text = "Frustracja"
            txtKlucz.Text = "Satysfakcja"
            txtAura.Text = "Otwarta i otaczająca"
        ElseIf ok = False Then
            txtTyp.Text = "REFLEKTOR"
            txtStrategia.Text = "Odczekanie cyklu Księżyca"
            txtMotyw.Text = "Rozczarowanie"
            txtKlucz.Text = "Niespodzianka"
            txtAura.Text = "Odporna i próbująca"
        ElseIf fraCentrum3.BackColor = Color.Peru And ((lbl21.BackColor <> Color.White And
                lbl45.BackColor <> Color.White) Or (lbl22.BackColor <> Color.White And
                lbl12.BackColor <> Color.White) Or (lbl36.BackColor <> Color.White And
                lbl35.BackColor <> Color.White)) Then
            txtTyp.Text = "MANIFESTOR"
            txtStrategia.Text = "Informowanie"
            txtMotyw.Text = "Gniew"
            txtKlucz.Text = "Spokój"
            txtAura.Text = "Zamknięta i odpychająca"
        Else
            txtTyp.Text = "PROJEKTOR"
            txtStrategia.Text = "Czekanie na zaproszenie"
            txtMotyw.Text = "Gorycz"
            txtKlucz.Text = "Sukces"
            txtAura.Text = "Skupiona i absorbująca"
        End If
        txtProfil.Text = BRAMA
        ' Authority is chosen by a fixed priority: centre 6, then 8, 7 and 5, then 4. The extra "=
        ' False" terms only repeat what the earlier branches already ruled out.
        If centro(6) Then
            txtAutorytet.Text = "Emocjonalny"
        ElseIf centro(8) And centro(6) = False Then
            txtAutorytet.Text = "Sakralny"
        ElseIf centro(7) And centro(8) = False And centro(6) = False Then
            txtAutorytet.Text = "Śledziony"
        ElseIf centro(5) And centro(7) = False And centro(8) = False And centro(6) = False Then
            ' For the centre 5 case, lit pair 21/45 is checked before 51/25; with neither lit the
            ' plain text is used.
            If lbl21.BackColor <> Color.White And
                        lbl45.BackColor <> Color.White Then
                txtAutorytet.Text = "Manifestowany przez Ego"
            ElseIf lbl51.BackColor <> Color.White And
                        lbl25.BackColor <> Color.White Then
                txtAutorytet.Text = "Projektujący przez Ego"
            Else
                txtAutorytet.Text = "Ego"
            End If
        ElseIf centro(4) And centro(5) = False And centro(7) = False And
            centro(8) = False And centro(6) = False Then
            txtAutorytet.Text = "Samo-Projektujący"
        ElseIf ok = False Then
            txtAutorytet.Text = "Cyklu Księżycowego"       'Cykliczny
        ElseIf centro(1) Or centro(2) Or centro(3) Then
            txtAutorytet.Text = "Środowiskowy"
        Else
            txtAutorytet.Text = Nothing
        End If
        ' The groups fill in order, so the first empty defin entry gives the number of separate
        ' connected groups: 0 to 3, or 4 and over.
        If defin(1) = Nothing Then
            txtDefinicja.Text = "Bez definicji"
        ElseIf defin(2) = Nothing Then
            txtDefinicja.Text = "Pojedyncza"
        ElseIf defin(3) = Nothing Then
            txtDefinicja.Text = "Podzielona"
        ElseIf defin(4) = Nothing Then
            txtDefinicja.Text = "Podzielona potrójnie"
        Else
            txtDefinicja.Text = "Podzielona poczwórnie"
        End If
        ' Set only after every result box has been filled.
        wypełnij = True
    End Sub
End Class
