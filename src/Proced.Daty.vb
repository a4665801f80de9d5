' Converts a Julian day value into calendar date and clock time held in shared module variables
' (d, m, y, g, f, skd), then builds display and hyphenated text forms of them. datakal must run
' before daty or datybiez, because they only read those variables. The pro variants read a
' separate set (dpro, mpro, ypro…) and do not touch the results of datakal. The module also maps a
' colour index to a chosen colour and prints a dignity label for one column of the ds table.
Imports System.Drawing.Color
Partial Module Proced
    Public Sub datakal(par As Integer)
        Dim a, b, c As Integer
        Dim e, st, godz As Double
        ' par picks the source day: 0 uses jde; 2 uses jd, as does any par when unic is 0; other
        ' cases use jd minus dte.
        If par = 0 Then e = jde Else If par = 2 Or unic = 0 Then e = jd Else e = jd - dte
        ' rownanieCzasu works on jd, so the value is passed through jd and read back; jd keeps the
        ' adjusted value afterwards.
        If sc = "m" And cmp Then jd = e : rownanieCzasu(3) : e = jd
        ' Adding 0.5 puts the day boundary at midnight. The integer part becomes the day number
        ' and the fraction becomes the time of day.
        st = e + 0.5
        e = Int(st)
        st = st - Int(st)
        ' Days from 2299161 on get the Gregorian century correction a; earlier days get a = 0, so
        ' the Julian calendar rules apply.
        If e >= 2299161 Then
            a = Int(3 * (Int((e + 68569) / 36524.25)) / 4) - 38
        Else
            a = 0
        End If

        ' Example: e = 2451545 gives a = 13, c = 9811839, b = 1532, then d = 1, m = 1, y = 2000,
        ' with g = 12 from the 0.5 fraction.
        c = Int(4 * (e + a + 1401) + 3)
        b = Int(5 * (Int((c - 1461 * Int(c / 1461)) / 4)) + 2)
        d = Int((b - 153 * Int(b / 153)) / 5) + 1
        m = Int(b / 153) + 2
        m = m - 12 * Int(m / 12) + 1
        y = Int(c / 1461) - 4716 + Int((14 - m) / 12)
        ' Only par 3 and above also produce the time of day.
        If par > 2 Then
            godz = 24 * st
            g = Int(godz)
            If liczSekundy And horoskop <> "biodynamika" And horoskop <> "kalendarzBio" Then
                If sc = "m" Then
                    ' Each unit of lm adds 240 seconds (4 minutes), the same rate used for minutes
                    ' below. Any other sc is forced to "0".
                    skd = 3600 * (st * 24 - g) + 240 * lm
                Else
                    skd = 3600 * (st * 24 - g)
                    sc = "0"
                End If
                ' Splits the total seconds into whole minutes f and leftover seconds skd.
                f = Int(skd / 60)
                skd = skd - 60 * f
            Else
                If sc = "m" Then
                    f = 60 * (st * 24 - g) + 4 * lm
                Else
                    f = 60 * (st * 24 - g)
                    sc = "0"
                End If
                skd = 0
            End If
            badf()

            ' Folds minutes and seconds into a fractional hour g, so later code sees f = 0 and skd
            ' = 0.
            If par = 3 Or horoskop = "biodynamika" Then
                g = g + f / 60 + skd / 3600
                f = 0
                skd = 0
            End If
            badg()
            badd()
            If par = 5 Or horoskop = "biodynamika" Then
                If Val(tetka) > 0 Then zmiana = "u"
                SprawdzStrefe(2)
            ElseIf par = 6 Then
                If Val(tetka) > 0 Then
                    zmiana = "h"
                    SprawdzStrefe(1)
                ElseIf tetetka = "m" Then
                    sc = "m"
                ElseIf tetetka = "n" Or Val(tetka) = 0 Then
                    sc = "0"
                End If


                ' sc is treated as an hour offset. A whole value is added to g. For a fractional
                ' value such as "5.5", g gains 5 and, with seconds on, skd gains 0.5 × 3600 = 1800
                ' before being split again.
                If sc <> "m" Then
                    If Val(sc) = Int(Val(sc)) Then
                        g = g + Val(sc)
                    Else
                        g = g + Int(Val(sc))
                        If liczSekundy Then
                            skd = skd + 60 * f + 3600 * (Val(sc) - Int(Val(sc)))
                            f = Int(skd / 60)
                            skd = skd - 60 * f
                        Else
                            f = f + 60 * (g + Val(sc) - Int(Val(sc)))
                            g = Int(f / 60)
                            f = f - 60 * g
                            skd = 0
                        End If
                        badf()
                    End If
                    badg()
                    badd()
                End If
            End If
        End If
    End Sub

    Public Sub daty()
        ' Each value picks the two characters at position 2n+1 of ng. Day and month must be at
        ' least 1, while hour and minute may be 0; a value outside its range leaves the previous
        ' text unchanged.
        If d > 0 Then vd = Mid(ng, 2 * d + 1, 2)
        If m > 0 Then wm = Mid(ng, 2 * m + 1, 2)
        If g >= 0 Then xg = Mid(ng, 2 * g + 1, 2)
        If f >= 0 Then fm = Mid(ng, 2 * f + 1, 2)
        ' Seconds text is taken from skd unless lw is "z" or the chart is "tranzegar", where it is
        ' fixed at "00". With liczSekundy off it is cleared, so later concatenation adds nothing.
        If liczSekundy And (lw <> "z" And horoskop <> "tranzegar") Then
            skdm = Mid(ng, 2 * skd + 1, 2)
        ElseIf liczSekundy And (lw = "z" Or horoskop = "tranzegar") Then
            skdm = "00"
        Else
            skdm = Nothing
        End If

    End Sub

    Public Sub datybiez()
        daty()

        Dim yy As String
        ' Years of 0 and below are shown as |y−1| with the " p.n.e." suffix: 0 becomes 1, −1
        ' becomes 2. Trim removes the leading space Str gives positive numbers.
        If y > 0 Then yy = Trim(Str(y)) Else yy = Trim(Str(Math.Abs(y - 1))) + " p.n.e."

        dzienbiez = vd + "." + wm + "." + yy
        dzienbiezPDF = vd + "-" + wm + "-" + yy

        ' Only the "pusty"/"anelek" combination separates date and time with one space; all other
        ' cases use two.
        If horoskop = "pusty" And bw = "anelek" Then
            databiez = dzienbiez + " " + xg + ":" + fm
        Else
            databiez = dzienbiez + "  " + xg + ":" + fm
        End If
        databiezPDF = dzienbiezPDF + " " + xg + "-" + fm
        ' On a single-line If, both statements after Then depend on liczSekundy.
        If liczSekundy Then databiez = databiez + ":" + skdm : databiezPDF = databiezPDF + "-" + skdm

    End Sub
    Public Sub datybiezInfo()
        ' Same as datybiez but never appends seconds.
        daty()

        Dim yy As String
        If y > 0 Then yy = Trim(Str(y)) Else yy = Trim(Str(Math.Abs(y - 1))) + " p.n.e."

        dzienbiez = vd + "." + wm + "." + yy
        dzienbiezPDF = vd + "-" + wm + "-" + yy

        If horoskop = "pusty" And bw = "anelek" Then
            databiez = dzienbiez + " " + xg + ":" + fm
        Else
            databiez = dzienbiez + "  " + xg + ":" + fm
        End If
        databiezPDF = dzienbiezPDF + " " + xg + "-" + fm

    End Sub

    Public Sub datybiezpro()
        ' Same formatting as datybiez, but from the pro fields and without the lw/"tranzegar" rule
        ' for seconds.
        If dpro > 0 Then vd = Mid(ng, 2 * dpro + 1, 2)
        If mpro > 0 Then wm = Mid(ng, 2 * mpro + 1, 2)
        If gpro >= 0 Then xg = Mid(ng, 2 * gpro + 1, 2)
        If fpro >= 0 Then fm = Mid(ng, 2 * fpro + 1, 2)
        If liczSekundy Then
            skdm = Mid(ng, 2 * skdpro + 1, 2)
        Else
            skdm = Nothing
        End If
        Dim yy As String
        If ypro > 0 Then yy = Trim(Str(ypro)) Else yy = Trim(Str(Math.Abs(ypro - 1))) + " p.n.e."

        dzienbiez = vd + "." + wm + "." + yy
        dzienbiezPDF = vd + "-" + wm + "-" + yy


        If horoskop = "pusty" And bw = "anelek" Then
            databiez = dzienbiez + " " + xg + ":" + fm
        Else
            databiez = dzienbiez + "  " + xg + ":" + fm
        End If
        databiezPDF = dzienbiezPDF + " " + xg + "-" + fm
        If liczSekundy Then databiez = databiez + ":" + skdm : databiezPDF = databiezPDF + "-" + skdm
    End Sub
    Public Sub datybiezproInfo()
        ' Unlike datybiezpro, this leaves dzienbiezPDF and databiezPDF as they were.
        If dpro > 0 Then vd = Mid(ng, 2 * dpro + 1, 2)
        If mpro > 0 Then wm = Mid(ng, 2 * mpro + 1, 2)
        If gpro >= 0 Then xg = Mid(ng, 2 * gpro + 1, 2)
        If fpro >= 0 Then fm = Mid(ng, 2 * fpro + 1, 2)

        Dim yy As String
        If ypro > 0 Then yy = Trim(Str(ypro)) Else yy = Trim(Str(Math.Abs(ypro - 1))) + " p.n.e."

        dzienbiez = vd + "." + wm + "." + yy


        If horoskop = "pusty" And bw = "anelek" Then
            databiez = dzienbiez + " " + xg + ":" + fm
        Else
            databiez = dzienbiez + "  " + xg + ":" + fm
        End If

    End Sub

    Public Sub definiujKolor()
        If kol = 0 Then
            ' wybranyKol holds the same colour as an integer in BGR order: 12632319 = &HC0C0FF,
            ' which is R 255, G 192, B 192.
            wybranyKol = 16777215
            WybranyKolor = Color.White
        ElseIf kol = 1 Then
            wybranyKol = 14737632
            WybranyKolor = Color.FromArgb(224, 224, 224)
        ElseIf kol = 2 Then
            wybranyKol = 12632256
            WybranyKolor = Color.Silver
        ElseIf kol = 3 Then
            wybranyKol = 12632319
            WybranyKolor = Color.FromArgb(255, 192, 192)
        ElseIf kol = 4 Then
            wybranyKol = 12640511
            WybranyKolor = Color.FromArgb(255, 224, 192)
        ElseIf kol = 5 Then
            wybranyKol = 12648447
            WybranyKolor = Color.FromArgb(255, 255, 192)
        ElseIf kol = 6 Then
            wybranyKol = 12648384
            WybranyKolor = Color.FromArgb(192, 255, 192)
        ElseIf kol = 7 Then
            wybranyKol = 16777152
            WybranyKolor = Color.FromArgb(192, 255, 255)
        ElseIf kol = 8 Then
            wybranyKol = 16761024
            WybranyKolor = Color.FromArgb(192, 192, 255)
        ElseIf kol = 9 Then
            wybranyKol = 16761087
            WybranyKolor = Color.FromArgb(255, 192, 255)
        ElseIf kol = 10 Then
            ' Indexes 10 to 12 set only WybranyKolor and keep the previous wybranyKol. Other
            ' values of kol change neither.
            WybranyKolor = White
        ElseIf kol = 11 Then
            WybranyKolor = Gold
        ElseIf kol = 12 Then
            WybranyKolor = Black
        End If

    End Sub

    Public Sub deha(j As Short, ByVal graph As Graphics)
        hSize(6.5F)
        hName("Arial")
        ' Rows of column j are tested in order 1–2, 3, 4–5, 6 against ewka; the first match
        ' decides the label.
        If ds(1, j) = ewka Or ds(2, j) = ewka Then
            ' tlo 0 prints in black; 3, 5 and 6 use lime; other values use a darker green.
            If tlo = 0 Then
                barwa = Black
            ElseIf tlo = 3 Or tlo = 5 Or tlo = 6 Then
                barwa = Lime
            Else
                barwa = Color.FromArgb(0, 192, 0)
            End If
            hprint("władztwo", graph)
        ElseIf ds(3, j) = ewka Then
            If tlo = 0 Then
                barwa = Black
            ElseIf tlo = 3 Or tlo = 5 Or tlo = 6 Then
                barwa = Lime
            Else
                barwa = Color.FromArgb(0, 192, 0)
            End If
            hprint("wywyższ.", graph)
        ElseIf ds(4, j) = ewka Or ds(5, j) = ewka Then
            If tlo = 0 Then
                barwa = Black
            Else : barwa = Red
            End If
            hprint("wygnanie", graph)
        ElseIf ds(6, j) = ewka Then
            If tlo = 0 Then
                barwa = Black
            Else : barwa = Red
            End If
            hprint("upadek", graph)
        End If
        ' kredka(16) runs whether or not any label was printed.
        kredka(16)
    End Sub

End Module
