' Draws planet tables onto a Graphics surface and adds an offset to g, f and skd, using shared
' module state rather than parameters. Planet handles a single chart: for each of up to 20 bodies
' it splits longitude s1 into sign, degrees, minutes and seconds, finds the house from the cusps
' xx1, and prints glyphs and derived sign letters. It then draws a frame that is 11 units shorter
' for each hidden row. planetyKontakt prints a comparison column after aspekty, tabelar and
' stopka, frames it the same way, then calls badajUkłady. planetyOOB lists bodies whose ygrek
' exceeds 23°28', and poczdat adds xp or xps between verdat and the bad* calls.
Partial Module Proced
    '-------------------------

    Public Sub Planet(ByVal graph As Graphics)

        Dim p3 As Byte
        Dim p2 As Short
        Dim i As Integer
        Dim IL As Double
        Dim x As Double

        Dim BOO, BOP, BO1, BOCh, BOCz As Boolean

        Dim MX(20) As Integer
        Dim QX(20) As Integer

        Dim FO(20) As Double

        Dim KR As Single, KC As Single

        ' Each flag is True when the row of one optional body is shown: BOP for body 6, BOO for
        ' 12, BO1 for 11, BOCz for 16 and BOCh for 17. They repeat the loop's skip rules so the
        ' frame height matches the printed rows. The year test (yy1 from -1 to 2499) applies only
        ' when lw is neither "%" nor "k".
        BOP = Not (Not wysCer Or (lw <> "%") And (lw <> "k") And ((yy1 < -1) Or (yy1 >= 2500)) Or (lw = "%") And (ir1 = 1) And (ip1 < 12))
        BOO = Not (Not wysEri Or (lw <> "%") And (lw <> "k") And ((yy1 < -1) Or (yy1 >= 2500)) Or (lw = "%") And (ir1 = 1))
        BOCz = Not (Not wysCzK Or (lw = "%"))
        BOCh = Not (Not wysChi Or (lw <> "k") And ((yy1 < -1) Or (yy1 >= 2500)) Or (lw = "%"))
        BO1 = Not ((lw <> "%") And (lw <> "k") And ((yy1 < -1) Or (yy1 >= 2500)) Or (lw = "%") And (ir1 = 1) And (ip1 < 11))
        AktForm = 2

        hSize(9)

        kredka(16)
        hName("Arial")

        ' KR, and the 140 * aspdom terms in the frame, move the whole table left as aspdom grows;
        ' KR drops 20 columns per unit of aspdom.
        KR = 27.4 - 20 * aspdom

        KC = 2.7
        hlocate(KC, KR)
        hprint("zodiak", graph)

        hlocate(KC, KR + 7)
        hprint("domy", graph)

        hlocate(KC, KR + 13.6)
        hprint("położenie planet", graph)

        hlocate(KC, KR + 28.4)
        hprint("dk", graph)

        hlocate(KC, KR + 31.4)
        hprint("ds", graph)

        hlocate(KC + 4.1, 1)

        If typ = 1 Then
            p3 = 0
            For p2 = 1 To 20

                ' The empty branches skip a body without drawing it, so p3 counts only drawn rows
                ' and the rows pack together. With lw "%", bodies above 14 are dropped. When ir1
                ' is also 1, bodies above ip1 up to 12 are dropped. (p2 = 12) is -1 when True, so
                ' body 12 is dropped even when ip1 is 12. Body 18 is never drawn.
                If (lw = "%") And ((p2 > 14) Or ((ir1 = 1) And ((p2 > ip1 + (p2 = 12)) And (p2 < 13) Or (p2 = 6) And (ip1 < 12)))) Then

                ElseIf ((p2 = 6) And Not wysCer) Or (p2 = 12) And Not wysEri Or (p2 = 16) And Not wysCzK Or (p2 = 17) And Not wysChi Or (p2 = 19) And Not wysVtx Or (p2 = 20) And Not wysPkt Then

                ElseIf (((p2 = 6) Or (p2 = 12) Or (p2 = 11) Or (p2 = 17)) And (lw <> "%") And (lw <> "k") And ((yy1 < -1) Or (yy1 >= 2500))) Then
                ElseIf (bezdom1 = "t") And ((p2 = 13) Or (p2 = 14) Or (p2 > 18)) Then

                ElseIf p2 = 18 Then

                Else
                    ' Splits the longitude. s1 75.5125 gives da 3, IL 15.5125, a 15, x 30.75, b 30
                    ' and c 45, with seconds rounded.
                    IL = s1(p2)
                    da(p2) = Int(IL / 30) + 1
                    IL = IL - 30 * (da(p2) - 1)
                    a(p2) = Int(IL)

                    x = 60 * (IL - Int(IL))
                    b(p2) = Int(x)
                    c(p2) = (Int(60 * (x - Int(x)) + 0.5))

                    acd30(p2)
                    ' MX moves the sign forward 4 signs for each full 10 degrees. Mod 12, with the
                    ' -12 * (True) correction, keeps results in 1..12 by mapping 12 to 12 rather
                    ' than 0. For example, da 11 with a 15 gives 15, which becomes 3.
                    MX(p2) = CShort(da(p2) + 4 * Int(a(p2) / 10))
                    MX(p2) = (MX(p2)) Mod 12 - 12 * (MX(p2) = 12)

                    ' QX moves forward one sign per 2.5 degrees inside the sign. da 3 with IL 7.4
                    ' gives 3 + 2 = 5. The largest possible sum, 23, wraps to 11.
                    QX(p2) = CShort(da(p2) + Int(IL / 2.5))
                    QX(p2) = (QX(p2)) Mod 12 - 12 * (QX(p2) = 12)
                    ' ja cycles 1..3 and jy cycles 1..4 over the sign numbers; da 5 gives ja 2 and
                    ' jy 1.
                    ja(p2) = da(p2) - 3 * Int((da(p2) - 1) / 3)
                    jy(p2) = da(p2) - 4 * Int((da(p2) - 1) / 4)

                    ' FO is the longitude measured from cusp xx1(1), brought into 0 to 360 by
                    ' subtracting whole turns. s1 10 with xx1(1) 350 gives -340 - 360 * (-1) = 20.
                    FO(p2) = s1(p2) - xx1(1) - 360 * Int((s1(p2) - xx1(1)) / 360)
                    ewka = da(p2)

                    p3 = p3 + 1
                    ' Each drawn row sits 2 units below the previous one. For bodies above 12, (p2
                    ' > 12) is -1, so the column moves 12.5 to the right.
                    hlocate(KC + 2 + 2 * p3, KR + 0.1 - 12.5 * (p2 > 12))
                    If p2 <= 12 Then

                        ' ewka holds the sign number at this first deha call and is set to the
                        ' house number before the second call.
                        deha(p2, graph)
                        If bezdom1 <> "t" Or lw = "w" Or (lw = "r") And (daneImie = "Węzły księżycowe") Then
                            ' Finds the first cusp whose distance from xx1(1) exceeds FO. Cusp 1
                            ' is at distance 0 and never does, so fi is at least 1. If no cusp
                            ' exceeds FO, the loop ends with i at 13 and fi becomes 12. Under lw
                            ' "w", or "r" with that daneImie, distances are taken the other way
                            ' round and the house is mirrored as 13 - fi.
                            For i = 1 To 12
                                If Not ((lw = "w") Or (lw = "r") And (daneImie = "Węzły księżycowe")) And (FO(p2) < xx1(i) - xx1(1) - 360 * Int((xx1(i) - xx1(1)) / 360)) Or ((lw = "w") Or (lw = "r") And (daneImie = "Węzły księżycowe")) And (FO(p2) < xx1(1) - xx1(i) - 360 * Int((xx1(1) - xx1(i)) / 360)) Then Exit For

                            Next i
                            fi(p2) = CByte(i - 1)

                            If (lw = "w") Or (lw = "r") And (daneImie = "Węzły księżycowe") Then fi(p2) = CByte(13 - fi(p2))
                            ewka = fi(p2)
                        End If
                        hlocate(KC + 2.2 + 2 * p3, KR + 6.7)

                        '        domy planet


                        If bezdom1 <> "t" Or lw = "w" Or (lw = "r") And (daneImie = "Węzły księżycowe") Then deha(p2, graph)


                    End If

                    hSize(9)
                    barwa2(p2)
                    ' Bodies below 19 take character p2 of pla in Astrolog1. Bodies 19 and 20 use
                    ' fixed Astrolog5 characters in the atrament colour.
                    hlocate(KC + 2.2 + 2 * p3, KR + 13.2)

                    '    znaki planet
                    If p2 < 19 Then
                        hName("Astrolog1")
                        hprint(Mid(pla, p2, 1), graph)
                    ElseIf p2 = 19 Then
                        barwa = atrament
                        hName("Astrolog5")
                        hprint("$", graph)
                    ElseIf p2 = 20 Then
                        barwa = atrament
                        hName("Astrolog5")
                        hprint("P", graph)
                    End If

                    kredka(16)

                    ' Degrees, minutes and seconds are left out for bodies 13, 14, 19 and 20 when
                    ' bezdom1 is "t".
                    If Not ((p2 = 13 Or p2 = 14 Or p2 > 18) And bezdom1 = "t") Then
                        hName("Arial")
                        hlocate(KC + 2 + 2 * p3, KR + 15.5)
                        ' ng is read in two-character slices, with entry n starting at 2n + 1, so
                        ' a of 15 reads characters 31 and 32. Each unit mark is then placed by
                        ' stepping back from wiersz and kolumna.
                        hprint(Mid(ng, 2 * a(p2) + 1, 2), graph)
                        hSize(10)
                        hlocate(wiersz, kolumna - 0.6)
                        hprint("°", graph)

                        hlocate(KC + 2 + 2 * p3, KR + 18.5)
                        hSize(9)
                        hprint(Mid(ng, 2 * b(p2) + 1, 2), graph)
                        hlocate(wiersz, kolumna - 0.7)
                        hName("Astrolog1")
                        hprint("@", graph)

                        hName("Arial")

                        hlocate(KC + 2 + 2 * p3, KR + 21.5)
                        hprint(Mid(ng, 2 * c(p2) + 1, 2), graph)
                        hName("Astrolog1")
                        hlocate(wiersz, kolumna - 0.7)
                        hprint("V", graph)
                    End If

                    ' The star column is left out for bodies 1 and 2, and for 13 to 16 except 15
                    ' when iDruk(15) is 1.
                    If Not ((p2 < 3) Or (p2 > 12) And (p2 < 17) And Not ((p2 = 15) And (iDruk(15) = 1))) Then
                        hlocate(KC + 2.2 + 2 * p3, KR + 24.3)

                        '    znak ilości gwiazd

                        If ka(p2) > 0 Then
                            hName("Arial")
                            kredka(12)
                            hSize(7.5)
                            ' The character code is 81 plus ka, so ka 1 prints code 82.
                            hprint(Chr(81 + ka(p2)), graph)
                            hSize(9)
                            kredka(16)
                            hName("Astrolog1")
                        End If
                    End If


                    kredka(9)
                    hlocate(KC + 2.2 + 2 * p3, KR + 25.6)
                    hprint(Mid(zzod, da(p2), 1), graph)

                    '      zodiak minus 120 stopni
                    hlocate(KC + 2.2 + 2 * p3, KR + 28.6)

                    ' da is reused as the zzod index for the MX sign here and for the QX sign
                    ' next.
                    da(p2) = MX(p2)


                    hprint(Mid(zzod, da(p2), 1), graph)

                    '      zodiak plus 120 st
                    da(p2) = QX(p2)

                    hlocate(KC + 2.2 + 2 * p3, KR + 31.6)
                    hprint(Mid(zzod, da(p2), 1), graph)

                    hSize(7.5)


                    ' Recomputes da from s1, so it again holds the body's sign number after its MX
                    ' and QX values were borrowed.
                    da(p2) = Int((s1(p2)) / 30) + 1

                End If

            Next p2

        End If

        '-------------- ramka tabelki planet

        kredka(16)

        ' p3 is reused as the count of hidden rows in the right-hand columns. Each -(False =
        ' False) or -(True) adds 1. The (10 - ip1) term adds that many rows when lw is "%", ir1 is
        ' 1 and ip1 is below 10. bezdom1 "t" adds 2 more.
        p3 = CByte(-(BOP = False) - (BOO = False) - (BO1 = False) - (BOCh = False) - (BOCz = False) - (Not wysVtx Or (bezdom1 = "t")) - (Not wysPkt Or (bezdom1 = "t")) - (lw = "%") - (10 - ip1) * ((lw = "%") And (ir1 = 1) And (ip1 < 10)) - 2 * (bezdom1 = "t"))
        ' p2 counts hidden rows among the first twelve bodies, the only ones with sign and house
        ' columns. Each hidden row lifts the bottom of those columns by 11 units, so two hidden
        ' rows put it at 145 instead of 167.
        p2 = CShort(-(BOP = False) - (BOO = False) - (BO1 = False) - (10 - ip1) * ((lw = "%") And (ir1 = 1) And (ip1 < 10)))

        hline(182 - 140 * aspdom, 6, 424 - 140 * aspdom, 6, graph)
        hline(182 - 140 * aspdom, 28, 424 - 140 * aspdom, 28, graph)

        hline(182 - 140 * aspdom, (167 - 11 * p2), 274 - 140 * aspdom, (167 - 11 * p2), graph)
        hline(274 - 140 * aspdom, (244 - 11 * p3), 424 - 140 * aspdom, (244 - 11 * p3), graph)

        hline(182 - 140 * aspdom, 6, 182 - 140 * aspdom, (167 - 11 * p2), graph)
        hline(228 - 140 * aspdom, 6, 228 - 140 * aspdom, (167 - 11 * p2), graph)
        hline(274 - 140 * aspdom, 6, 274 - 140 * aspdom, (244 - 11 * p3), graph)

        hline(424 - 140 * aspdom, 6, 424 - 140 * aspdom, (244 - 11 * p3), graph)

        hline(382 - 140 * aspdom, 6, 382 - 140 * aspdom, (244 - 11 * p3), graph)
        hline(403 - 140 * aspdom, 6, 403 - 140 * aspdom, (244 - 11 * p3), graph)
        hline(424 - 140 * aspdom, 6, 424 - 140 * aspdom, (244 - 11 * p3), graph)

        If (typ = 1) And (lw <> "k") Then zywioly(graph)

        If antx And ((horoskop = "radix") Or (horoskop = "horefemer") Or (horoskop = "solariusz") Or (horoskop = "lunariusz") Or (horoskop = "planetariusz") Or (horoskop = "zegar") Or (horoskop = "węzły księżycowe")) Then


            antisciaRad(graph)
        End If


    End Sub

    ''' <summary>
    ''' Prints comparison positions after aspekty, tabelar and stopka, frames the column, then sets
    ''' AktForm back to 1 before calling badajUkłady.
    ''' </summary>
    Public Sub planetyKontakt(ByVal graph As Graphics)

        Dim p3 As Integer
        Dim d As Short


        Dim BOO, BOP, BO1, EPS3, EPS1 As Boolean

        ' BOP, BO1 and BOO control bodies 6, 12 and 17. A yyA outside -1..2499 always hides them,
        ' but yyB is checked only when horoskop is neither "wektor" nor "kontaktzegar". EPS3
        ' controls body 11 and also needs yyA to be at least 1800.
        BOP = Not (Not wysCer Or (yyA < -1) Or (yyA >= 2500) Or (horoskop <> "wektor") And (horoskop <> "kontaktzegar") And ((yyB < -1) Or (yyB >= 2500)))

        BO1 = Not (Not wysEri Or (yyA < -1) Or (yyA >= 2500) Or (horoskop <> "wektor") And (horoskop <> "kontaktzegar") And ((yyB < -1) Or (yyB >= 2500)))

        BOO = Not (Not wysChi Or (yyA < -1) Or (yyA >= 2500) Or (horoskop <> "wektor") And (horoskop <> "kontaktzegar") And ((yyB < -1) Or (yyB >= 2500)))

        EPS3 = Not ((yyA < 1800) Or (yyA >= 2500) Or (horoskop <> "wektor") And (horoskop <> "kontaktzegar") And ((yyB < -1) Or (yyB >= 2500)))
        EPS1 = False
        AktForm = 2
        aspekty()
        tabelar(graph)
        stopka(graph)

        hName("Arial")
        hSize(10)

        hlocate(2.5, 71.8)

        hprint("położenie planet", graph)

        hlocate(wiersz + 4.3, 70.8)


        p3 = 0

        For d = 1 To 20


            ' A row is skipped, and counted in p3 for the frame, when its flag is off or either sA
            ' or sB holds 1000 for it. Body 18 is always skipped.
            If (d = 6) And (Not BOP Or (sA(6) = 1000) Or (sB(6) = 1000)) Or (d = 11) And (Not EPS3 Or (sA(11) = 1000) Or (sB(11) = 1000)) Or (d = 12) And (Not BO1 Or (sA(12) = 1000) Or (sB(12) = 1000)) Or (d = 16) And (Not wysCzK Or (sA(16) = 1000) Or (sB(16) = 1000)) Or (d = 17) And (Not BOO Or (sA(17) = 1000) Or (sB(17) = 1000)) Or (d = 18) Or (d = 19) And (Not wysVtx Or (sA(19) = 1000) Or (sB(19) = 1000)) Or (d = 20) And (Not wysPkt Or (sA(20) = 1000) Or (sB(20) = 1000)) Then

                p3 = p3 + 1

            Else

                x1 = s1(d)

                karet = 0
                drukujPozycje(d, 3, graph)

                hlocate(wiersz + 0.18, kolumna - 0.5)

                kredka(9)
                hprint(Mid(zzod, da(d), 1), graph)

                ' ka of 3 adds an asterisk and sets EPS1, so the legend is printed under the
                ' frame.
                If ka(d) = 3 Then
                    EPS1 = True

                    kredka(12)
                    hSize(14)
                    hName("Arial")
                    hlocate(wiersz - 0.3, kolumna - 0.2)
                    hprint("*", graph)

                    hlocate(wiersz + 0.3, kolumna)
                End If

                ' Returns to column 70.8 two rows down, which also cancels the 0.18 offset used
                ' for the sign letter.
                hlocate(wiersz - 0.18 + 2, 70.8)

            End If
        Next d


        kredka(16)

        hline(481, 6, 605, 6, graph)
        hline(481, 28, 605, 28, graph)
        ' The bottom edge rises 11 units from 256 for each skipped row.
        hline(481, 256 - 11 * p3, 605, 256 - 11 * p3, graph)

        hline(481, 6, 481, 256 - 11 * p3, graph)
        hline(605, 6, 605, 256 - 11 * p3, graph)
        hline(506, 28, 506, 256 - 11 * p3, graph)


        If EPS1 Then

            hlocate(wiersz + 2, 69.5)
            hName("Arial")
            hSize(14)
            kredka(12)
            hprint("*", graph)
            kredka(16)
            hSize(8)
            hprint("- położenie opozycyjne", graph)

        End If

        AktForm = 1

        badajUkłady(graph)

    End Sub

    ''' <summary>
    ''' Counts bodies 1 to 18 whose absolute ygrek exceeds 23.4666…, which is 23 degrees 28 minutes,
    ''' then prints a heading and their glyphs. ygrek and rek are computed here only for bodies 1
    ''' and 2; the other bodies use values already in the arrays.
    ''' </summary>
    Public Sub planetyOOB(ByVal graph As Graphics)

        Dim IL As Byte
        Dim k2 As Short

        IL = 0
        For k2 = 1 To 18

            If k2 < 3 Then
                ygrek(k2) = Math.Sin(va(k2) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(k2) * q) * Math.Sin(s(k2) * q)

                ' Takes the arcsine as Atan(y / Sqrt(1 - y * y)). q multiplies angles before the
                ' trig calls and divides the result afterwards.
                ygrek(k2) = Math.Atan(ygrek(k2) / Math.Sqrt(1.0# - ygrek(k2) * ygrek(k2))) / q

                x1 = Math.Cos(eps) * Math.Cos(va(k2) * q) * Math.Sin(s(k2) * q) - Math.Sin(eps) * Math.Sin(va(k2) * q)
                y1 = Math.Cos(va(k2) * q) * Math.Cos(s(k2) * q)


                ' Atan returns -pi/2..pi/2. CInt(True) is -1, so pi is added when y1 is negative,
                ' and pi2 is added when x1 is negative while y1 is positive.
                rek(k2) = Math.Atan(x1 / y1)
                rek(k2) += -pi * CInt(y1 < 0)
                rek(k2) -= pi2 * CInt((x1 < 0) And (y1 > 0))
                rek(k2) = rek(k2) / q

            End If

            If Math.Abs(ygrek(k2)) > 23.466666666666665 Then IL += 1
        Next k2

        hName("Arial")
        hlocate(83, 1 - 68 * aspdom)
        If IL = 0 Then
            hprint("brak planet OOB", graph)
        ElseIf IL = 1 Then
            hprint("planeta OOB ", graph)
        Else


            If Len(wyraz) > 2 Then hprint("planety OOB ", graph)
        End If

        ' IL is a Byte and any nonzero count is True, so glyphs are listed only when at least one
        ' body exceeded the limit.
        If IL Then


            hName("Astrolog1")
            For k2 = 1 To 18
                If Math.Abs(ygrek(k2)) > 23.466666666666665 Then
                    barwa2(k2)
                    hlocate(wiersz, kolumna)
                    hprint(Mid(pla, k2, 1), graph)
                End If
            Next k2
            hName("Arial")

        End If

    End Sub

    Public Sub poczdat()

        ' verdat runs first, then the offset is added, then badf, badg and badd run in that order.
        verdat()

        If liczSekundy Then

            ' With liczSekundy set, xps is split into whole g units, a whole remainder added to f,
            ' and the fraction times 60 added to skd. xps 125.5 adds 2, 5 and 30.
            g += Int(xps / 60)
            f += Int(xps - 60 * Int(xps / 60))
            skd += 60 * (xps - Int(xps))

        Else
            ' Otherwise xp 135 adds 2 to g and 15 to f, and any fraction of xp stays in f.
            g += Int(xp / 60)
            f = f + xp - 60 * Int(xp / 60)
        End If
        badf()

        badg()

        badd()

    End Sub

    '---------------------------
End Module
