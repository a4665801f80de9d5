' Draws biorhythm curves and their legend onto a supplied Graphics, resets the person input
' fields, records the form's control layout once, and scores two people's cycle signs against each
' other. wykresbior traces sine curves with periods 23, 28 and 33, plus one of length cykl when
' cykl > 0, in half-day steps, either as one chart (bior = 1) or as month panels picked by m;
' opisbior prints the matching legend. The phases fiz, psy, intl and wla and each curve's last
' point live in form fields and are advanced while drawing. Many expressions rely on VB turning
' True into -1 in arithmetic, so 6 * (bior = 1) subtracts 6 when bior is 1 and adds nothing
' otherwise.
Partial Public Class frmBiorytmy
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each legend label follows a short line drawn with the kredka number wykresbior uses for that
    ''' curve: 11 before "fizyczny", 10 before "psychiczny", 12 before "intelektualny" and 14 before
    ''' the cykl entry, which appears only when cykl &gt; 0.
    ''' </summary>
    Private Sub opisbior(ByVal graph As System.Drawing.Graphics)
        Call kredka(16)
        If bior > 1 Then
            Call hSize(6.5)
            ' Inside this branch bior is not 1, so every (bior = 1) term is 0 and copy goes to
            ' hLocate(78, 3), with a rule across y 440.
            Call hLocate(78 + 6 * (bior = 1) - 4.5 * ((bior = 1) And (cykl > 0)), 3 + 2 * (bior = 1))
            Call hPrint(copy, graph)
            Call hLine(15, 440, 625, 440, graph)
        End If
        Call hSize(9)
        ' For bior = 1 the row becomes 82 - 6 = 76, or 76 + 4.5 = 80.5 when cykl > 0, and each
        ' column drops by 3; other bior values keep row 82.
        Call hLocate(82 + 6 * (bior = 1) - 4.5 * ((bior = 1) And (cykl > 0)), 4 + 3 * (bior = 1))
        Call hPrint("cykl:", graph)
        Call kredka(11)
        ' Line y is 453 by default; for bior = 1 it is 453 - 33 = 420, or 420 + 24.75 = 444.75
        ' when cykl > 0, and x moves 21 left.
        Call hLine(60 + 21 * (bior = 1), 453 + 33 * (bior = 1) - 24.75 * ((bior = 1) And (cykl > 0)), 96 + 21 * (bior = 1), 453 + 33 * (bior = 1) - 24.75 * ((bior = 1) And (cykl > 0)), graph)
        Call kredka(16)
        Call hLocate(82 + 6 * (bior = 1) - 4.5 * ((bior = 1) And (cykl > 0)), 16 + 3 * (bior = 1))
        Call hPrint("fizyczny", graph)
        Call kredka(10)
        Call hLine(158 + 21 * (bior = 1), 453 + 33 * (bior = 1) - 24.75 * ((bior = 1) And (cykl > 0)), 194 + 21 * (bior = 1), 453 + 33 * (bior = 1) - 24.75 * ((bior = 1) And (cykl > 0)), graph)
        Call kredka(16)
        Call hLocate(82 + 6 * (bior = 1) - 4.5 * ((bior = 1) And (cykl > 0)), 30 + 3 * (bior = 1))
        Call hPrint("psychiczny", graph)
        Call kredka(12)
        Call hLine(276 + 21 * (bior = 1), 453 + 33 * (bior = 1) - 24.75 * ((bior = 1) And (cykl > 0)), 312 + 21 * (bior = 1), 453 + 33 * (bior = 1) - 24.75 * ((bior = 1) And (cykl > 0)), graph)
        Call kredka(16)
        Call hLocate(82 + 6 * (bior = 1) - 4.5 * ((bior = 1) And (cykl > 0)), 47 + 3 * (bior = 1))
        Call hPrint("intelektualny", graph)
        If cykl > 0 Then
            Call kredka(14)
            ' For bior = 1 this gives 453 - 8.25 = 444.75, the same y the other sample lines get
            ' when cykl > 0, so all sit on one row.
            Call hLine(408 + 21 * (bior = 1), 453 + 8.25 * (bior = 1), 444 + 21 * (bior = 1), 453 + 8.25 * (bior = 1), graph)
            Call kredka(16)
            ' Likewise 82 - 1.5 = 80.5 matches the other labels' row for bior = 1 when cykl > 0.
            Call hLocate(82 + 1.5 * (bior = 1), 66 + 3 * (bior = 1))
            Call hPrint(txtWłasny.Text + "  " + txtDni.Text + " dni", graph)
        End If
    End Sub
    ''' <summary>
    ''' Empties the name boxes, sets the date and time pickers to the current moment, and lets nom
    ''' decide whether Data, Czas, txtStrefa and txtCzasStrefowy can be edited.
    ''' </summary>
    Private Sub schowajOsobeBior()
        txtNazwisko.Text = Nothing
        txtImie.Text = Nothing
        ' DzienTygodnia copies Data after Data is set, so both show the same moment.
        DataAktualna.Value = Now : Data.Value = Now : Czas.Value = Now : DzienTygodnia.Value = Data.Value
        Data.Enabled = nom : Czas.Enabled = nom
        DzienTygodnia.Enabled = True
        Call zegczas()
        ' txtStrefa is refilled from sc rather than left empty.
        txtStrefa.Text = sc : txtStrefa.Enabled = nom : txtCzasStrefowy.Enabled = nom
    End Sub
    ''' <summary>
    ''' Copies Left, Top, Width, Height and font size of 44 controls into kartaL, kartaT, kartaW,
    ''' kartaH and kartaF just once: blokuj guards the copy and is cleared at the end, so later
    ''' calls change nothing.
    ''' </summary>
    Private Sub wczytajBiorytmyLocal()
        ' The groups sit back to back in the karta arrays: indices 0–16 for this group, 17–29,
        ' 30–34, 35–37, 38–39, 40–41 and 42–43 for the rest, so those arrays need at least 44
        ' slots.
        Dim lewaCałyEkran() As Control = {txtOsoba1, txtOsoba2, panPamiec, _
                fraDaneOsob, lblSpis, cboSpisy, cmdNowaOsoba, cmdWykreslBiorytmy, _
                panData, fraBiorytmy, panOkres, panPrezentacja, lblCyklWłasny, txtWłasny, _
                lblDni, txtDni, cmdWyjscie}
        Dim lewaDaneOsobowe() As Control = {cboOsoby, lblImie, txtImie, lblNazwisko, txtNazwisko, _
                lblData, Data, DzienTygodnia, lblCzas, Czas, lblStrefa, txtStrefa, _
                txtCzasStrefowy}
        Dim lewaDataKalendarz() As Control = {lblMR, DataAktualna, chkKalendarz, _
                cmdDataZegarowa, Kalendarz}
        Dim lewaUstawieniaWydruku() As Control = {optOsoba1, optOsoba2, cmdWprowadzDane}
        Dim lewaBiorytmy() As Control = {optIndywidualne, optPartnerskie}
        Dim lewaOkres() As Control = {optMiesiac, optRok}
        Dim lewaPrezentacja() As Control = {optTabela, optWykres}
        If blokuj = True Then
            ' Each loop bound is its group's length minus one and each offset is the sum of
            ' earlier group sizes; adding a control means changing its bound and every later
            ' offset.
            For i As Short = 0 To 16
                kartaL(i) = lewaCałyEkran(i).Left : kartaT(i) = lewaCałyEkran(i).Top : kartaW(i) = lewaCałyEkran(i).Width : kartaH(i) = lewaCałyEkran(i).Height : kartaF(i) = lewaCałyEkran(i).Font.Size
            Next i
            For i As Short = 0 To 12
                kartaL(i + 17) = lewaDaneOsobowe(i).Left : kartaT(i + 17) = lewaDaneOsobowe(i).Top : kartaW(i + 17) = lewaDaneOsobowe(i).Width : kartaH(i + 17) = lewaDaneOsobowe(i).Height : kartaF(i + 17) = lewaDaneOsobowe(i).Font.Size
            Next i
            For i As Short = 0 To 4
                kartaL(i + 30) = lewaDataKalendarz(i).Left : kartaT(i + 30) = lewaDataKalendarz(i).Top : kartaW(i + 30) = lewaDataKalendarz(i).Width : kartaH(i + 30) = lewaDataKalendarz(i).Height : kartaF(i + 30) = lewaDataKalendarz(i).Font.Size
            Next i
            For i As Short = 0 To 2
                kartaL(i + 35) = lewaUstawieniaWydruku(i).Left : kartaT(i + 35) = lewaUstawieniaWydruku(i).Top : kartaW(i + 35) = lewaUstawieniaWydruku(i).Width : kartaH(i + 35) = lewaUstawieniaWydruku(i).Height : kartaF(i + 35) = lewaUstawieniaWydruku(i).Font.Size
            Next i
            For i As Short = 0 To 1
                kartaL(i + 38) = lewaBiorytmy(i).Left : kartaT(i + 38) = lewaBiorytmy(i).Top : kartaW(i + 38) = lewaBiorytmy(i).Width : kartaH(i + 38) = lewaBiorytmy(i).Height : kartaF(i + 38) = lewaBiorytmy(i).Font.Size
            Next i
            For i As Short = 0 To 1
                kartaL(i + 40) = lewaOkres(i).Left : kartaT(i + 40) = lewaOkres(i).Top : kartaW(i + 40) = lewaOkres(i).Width : kartaH(i + 40) = lewaOkres(i).Height : kartaF(i + 40) = lewaOkres(i).Font.Size
            Next i
            For i As Short = 0 To 1
                kartaL(i + 42) = lewaPrezentacja(i).Left : kartaT(i + 42) = lewaPrezentacja(i).Top : kartaW(i + 42) = lewaPrezentacja(i).Width : kartaH(i + 42) = lewaPrezentacja(i).Height : kartaF(i + 42) = lewaPrezentacja(i).Font.Size
            Next i
            blokuj = False
        End If
    End Sub
    ''' <summary>
    ''' Draws each curve as segments between points half a day apart across wd days, starting from
    ''' the phases in fiz, psy, intl and wla and leaving them advanced to their final values.
    ''' </summary>
    Private Sub wykresbior(ByVal graph As System.Drawing.Graphics)
        ' Runs 3 times, or 4 when cykl > 0; c = 1, 2, 3, 4 selects the 23, 28, 33 and cykl period.
        For c As Short = 1 To 3 - (cykl > 0)
            If bior = 1 Then
                os = 180 : op = 120
            Else
                ' Months 1–6 and 7–12 each fill three rows of two panels; e.g. m = 9 gives 120 +
                ' 140 * 4 - 460 = 220 and m = 3 gives 260.
                os = 120 + 140 * Int((m - 1) / 2) + 460 * (m > 6)
                op = 49
            End If
            ' Gives 11, 10, 12 and 14 for c = 1..4, e.g. c = 2: 10 + 2 - 2 = 10.
            Call kredka(10 + c + 2 * (c = 2) + (c = 3))
            ' Each (c = k) is -1 for the current curve and 0 otherwise, so one term survives and
            ' oy = os - op * sin(pi2 * (phase + 0.5) / period); the divisor cykl - 1 * (cykl = 0)
            ' becomes 1 when cykl is 0, so the unused term never divides by zero.
            oy = os + op * Math.Sin(pi2 * ((fiz + 0.5) / 23 * (c = 1) + (psy + 0.5) / 28 * (c = 2) + (intl + 0.5) / 33 * (c = 3) + (wla + 0.5) / (cykl - 1 * (cykl = 0)) * (c = 4)))
            If c = 1 Then
                ' The start x is ox as it stands on entry; it becomes the previous point for the
                ' first segment below.
                ofz = ox : pfz = oy
                ' The left letter goes on panels with odd m or on the single chart, skipped for m
                ' = 3, 7 and 11 when orient is set and drukuj is not.
                If (bior = 1) Or ((bior = 2) And (m / 2 <> Int(m / 2)) And Not ((orient And Not drukuj) And (m Mod 4 = 3))) Then Call hLocate(oy / 5.5, -0.5 - (bior = 2)) : Call hPrint("F", graph)
            ElseIf c = 2 Then
                ops = ox : pps = oy
                If (bior = 1) Or ((bior = 2) And (m / 2 <> Int(m / 2)) And Not ((orient And Not drukuj) And (m Mod 4 = 3))) Then Call hLocate(oy / 5.5, -0.5 - (bior = 2)) : Call hPrint("P", graph)
            ElseIf c = 3 Then
                oin = ox : pin = oy
                If (bior = 1) Or ((bior = 2) And (m / 2 <> Int(m / 2)) And Not ((orient And Not drukuj) And (m Mod 4 = 3))) Then Call hLocate(oy / 5.5, -0.5 - (bior = 2)) : Call hPrint("I", graph)
            Else
                owl = ox : pwl = oy
                If (bior = 1) Or ((bior = 2) And (m / 2 <> Int(m / 2)) And Not ((orient And Not drukuj) And (m Mod 4 = 3))) Then Call hLocate(oy / 5.5, -0.5 - (bior = 2)) : Call hPrint(UCase(Strings.Left(txtWłasny.Text, 1)), graph)
            End If
        Next c
        ' Steps 0.5, 1, … wd + 0.5, giving 2 * wd + 1 points.
        For d As Single = 0.5 To wd + 0.5 Step 0.5
            ' Each phase moves half a day and wraps into 0 to period; e.g. fiz 22.5 becomes 23,
            ' then 23 - 23 * 1 = 0.
            fiz = fiz + 0.5 : fiz = fiz - 23 * Int(fiz / 23)
            psy = psy + 0.5 : psy = psy - 28 * Int(psy / 28)
            intl = intl + 0.5 : intl = intl - 33 * Int(intl / 33)
            If cykl > 0 Then
                wla = wla + 0.5 : wla = wla - cykl * Int(wla / cykl)
            End If
            For c As Short = 1 To 3 - (cykl > 0)
                Call kredka(10 + c + 2 * (c = 2) + (c = 3))
                If bior = 1 Then
                    os = 180 : op = 120
                Else
                    os = 120 + 140 * Int((m - 1) / 2) + 460 * (m > 6)
                    op = 49
                End If
                oy = os + op * Math.Sin(pi2 * (fiz / 23 * (c = 1) + psy / 28 * (c = 2) + intl / 33 * (c = 3) + wla / (cykl - 1 * (cykl = 0)) * (c = 4)))
                If bior = 1 Then
                    os = 10 : op = 20
                Else
                    ' Even months start at x 15 + 310 = 325, odd ones at 15, with 10 px per day.
                    os = 15 - 310 * (m / 2 = Int(m / 2))
                    op = 10
                End If
                ' E.g. bior = 1, d = 0.5 gives 10 + 20 * -0.5 = 0; months 10 and 12 shift 10 px
                ' left.
                ox = os + op * (d - 1) + 10 * ((m = 10) Or (m = 12))
                If c = 1 Then
                    ' ow and ok take the curve's previous point before the current one replaces
                    ' it.
                    ow = ofz : ofz = ox : ok = pfz : pfz = oy
                ElseIf c = 2 Then
                    ow = ops : ops = ox : ok = pps : pps = oy
                ElseIf c = 3 Then
                    ow = oin : oin = ox : ok = pin : pin = oy
                Else
                    ow = owl : owl = ox : ok = pwl : pwl = oy
                End If
                ' A segment is drawn only when the stored previous x is not negative.
                If ow >= 0 Then Call hLine(ow, ok, ox, oy, graph)
                ' The right letter is printed once, at the last step, on the single chart or
                ' panels with even m; for bior = 2 it is skipped when orient is set and drukuj is
                ' not.
                If ((Not (orient And Not drukuj)) Or (bior = 1)) And ((d = wd + 0.5) And ((bior = 1) Or ((bior = 2) And (m / 2 = Int(m / 2))))) Then
                    If c = 1 Then
                        ' Column for bior = 1 is 90 - 2.7 * (31 - wd), e.g. wd = 30 gives 87.3;
                        ' for bior = 2 it is 92 - 1.4 * (31 - wd), less another 1.4 for months 10
                        ' and 12.
                        Call hLocate(oy / 5.5, 90 - 2 * (bior = 2) + 1.4 * ((bior = 2) And ((m = 10) Or (m = 12))) + (2.7 * (bior = 1) + 1.4 * (bior = 2)) * (31 - wd)) : Call hPrint("F", graph)
                    ElseIf c = 2 Then
                        Call hLocate(oy / 5.5, 90 - 2 * (bior = 2) + 1.4 * ((bior = 2) And ((m = 10) Or (m = 12))) + (2.7 * (bior = 1) + 1.4 * (bior = 2)) * (31 - wd)) : Call hPrint("P", graph)
                    ElseIf c = 3 Then
                        Call hLocate(oy / 5.5, 90 - 2 * (bior = 2) + 1.4 * ((bior = 2) And ((m = 10) Or (m = 12))) + (2.7 * (bior = 1) + 1.4 * (bior = 2)) * (31 - wd)) : Call hPrint("I", graph)
                    Else
                        Call hLocate(oy / 5.5, 90 - 2 * (bior = 2) + 1.4 * ((bior = 2) And ((m = 10) Or (m = 12))) + (2.7 * (bior = 1) + 1.4 * (bior = 2)) * (31 - wd)) : Call hPrint(UCase(Strings.Left(txtWłasny.Text, 1)), graph)
                    End If
                End If
            Next c
        Next d
        ' On the single chart of the current month and year, a line at x = zet runs from y 48 to
        ' 304, spanning the 60–300 band the curves cover (180 ± 120).
        If (bior = 1) And (mbior = Now.Month) And (ybior = Now.Year) Then
            Call kredka(13)
            Call hLine(zet, 48, zet, 304, graph)
            Call kredka(16)
        End If
    End Sub
    ''' <summary>
    ''' znak runs on person 1's phases, then on person 2's, and its fzbior, psbior and inbior
    ''' results are copied out after each run so both sets are kept.
    ''' </summary>
    Private Sub wyze()
        fiz = fz1 : psy = ps1 : intl = in1
        Call znak()
        fz1bior = fzbior : ps1bior = psbior : in1bior = inbior
        ' fiz, psy and intl are left holding person 2's values when this returns.
        fiz = fz2 : psy = ps2 : intl = in2
        Call znak()
        fz2bior = fzbior : ps2bior = psbior : in2bior = inbior
        ' Score per cycle: 3 for two "^", 2 for two "0", 1 for two "+" or "+" with "^", -1 for two
        ' Chr(150) or Chr(150) with "~", -2 for two "X", -3 for two "~", 0 for any other pair.
        If (fz1bior = "+") And (fz2bior = "+") Then
            nf = 1
        ElseIf ((fz1bior = "+") And (fz2bior = "^")) Or ((fz1bior = "^") And (fz2bior = "+")) Then
            nf = 1
        ElseIf (fz1bior = Chr(150)) And (fz2bior = Chr(150)) Then
            nf = -1
        ElseIf ((fz1bior = Chr(150)) And (fz2bior = "~")) Or ((fz1bior = "~") And (fz2bior = Chr(150))) Then
            nf = -1
        ElseIf (fz1bior = "0") And (fz2bior = "0") Then
            nf = 2
        ElseIf (fz1bior = "X") And (fz2bior = "X") Then
            nf = -2
        ElseIf (fz1bior = "^") And (fz2bior = "^") Then
            nf = 3
        ElseIf (fz1bior = "~") And (fz2bior = "~") Then
            nf = -3
        Else
            nf = 0
        End If
        ' The same table scores the 28-day signs into np.
        If (ps1bior = "+") And (ps2bior = "+") Then
            np = 1
        ElseIf ((ps1bior = "+") And (ps2bior = "^")) Or ((ps1bior = "^") And (ps2bior = "+")) Then
            np = 1
        ElseIf (ps1bior = Chr(150)) And (ps2bior = Chr(150)) Then
            np = -1
        ElseIf ((ps1bior = Chr(150)) And (ps2bior = "~")) Or ((ps1bior = "~") And (ps2bior = Chr(150))) Then
            np = -1
        ElseIf (ps1bior = "0") And (ps2bior = "0") Then
            np = 2
        ElseIf (ps1bior = "X") And (ps2bior = "X") Then
            np = -2
        ElseIf (ps1bior = "^") And (ps2bior = "^") Then
            np = 3
        ElseIf (ps1bior = "~") And (ps2bior = "~") Then
            np = -3
        Else
            np = 0
        End If
        ' And the 33-day signs into ni.
        If (in1bior = "+") And (in2bior = "+") Then
            ni = 1
        ElseIf ((in1bior = "+") And (in2bior = "^")) Or ((in1bior = "^") And (in2bior = "+")) Then
            ni = 1
        ElseIf (in1bior = Chr(150)) And (in2bior = Chr(150)) Then
            ni = -1
        ElseIf ((in1bior = Chr(150)) And (in2bior = "~")) Or ((in1bior = "~") And (in2bior = Chr(150))) Then
            ni = -1
        ElseIf (in1bior = "0") And (in2bior = "0") Then
            ni = 2
        ElseIf (in1bior = "X") And (in2bior = "X") Then
            ni = -2
        ElseIf (in1bior = "^") And (in2bior = "^") Then
            ni = 3
        ElseIf (in1bior = "~") And (in2bior = "~") Then
            ni = -3
        Else
            ni = 0
        End If
    End Sub
End Class
