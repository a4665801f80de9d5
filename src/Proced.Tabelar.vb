' Draws a triangular aspect table on the given Graphics using the module's shared drawing cursor
' and font, colour and size state. It first derives t, a count that shrinks or grows the table
' according to which optional bodies and modes are active, and from it the cell width ow, the row
' step p0 and the origin offsets m, m1 and o1. It then walks rows i and, for each visible row,
' columns k below it, printing the aspect glyph from av and the digit from ay and tallying aspect
' codes 1 to 7 into ha. Finally it calls ileasp outside mundoskop mode and draws the staircase
' grid lines.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Module Proced

    Public Sub tabelar(graph As Graphics)


        ' Per-call tally of aspect codes 1 to 7; it is filled in the cell loop below and then read
        ' by ileasp, so it must be cleared before any cell is drawn.
        For ix As Byte = 1 To 7
            ha(ix) = 0  'tabl.cznych aspektow
        Next ix
        Dim i As Integer
        Dim t As Integer

        Dim n As Single
        Dim m2 As Single

        ' In "%" mode t comes straight from ir1 and ip1, for example ip1 = 12 gives t = 4.
        If lw = "%" Then 'szerokosc planet
            If ir1 = 0 Then
                t = 3
            Else
                t = 16 - ip1
            End If
        ElseIf lw = "k" Then 'szerokosc planet
            t = 0
            ' Ceres, Eris and Chiron count only when both yy1 and yy2 fall in -1 to 2499; a
            ' position of 1000 or more in sA or sB leaves a body out.
            If (yy1 >= -1 And yy1 < 2500 And yy2 >= -1 And yy2 < 2500) Then
                ' A True comparison is -1 in VB arithmetic, so subtracting each condition counts
                ' the bodies that pass.
                t = -(wysCer And sA(6) < 1000 And sB(6) < 1000) - (wysEri And sA(12) < 1000 And sB(12) < 1000) - (wysChi And sA(17) < 1000 And sB(17) < 1000)
            End If
            t = t - (wysCzK And sA(16) < 1000 And sB(16) < 1000) - (wysVtx And sA(19) < 1000 And sB(19) < 1000) - (wysPkt And sA(20) < 1000 And sB(20) < 1000)
            ' Four optional slots are reserved; t becomes the number left unused, floored at 0.
            t = 4 - t
            If t < 0 Then
                t = 0
            End If
            ' Subtracting the boolean adds 1 when yyA or yyB is outside -1 to 2499.
            t = t - (yyA < -1 Or yyA >= 2500 Or yyB < -1 Or yyB >= 2500)

        Else '(lw="c")
            t = 0

            If wysCer And (yy1 > -2 And yy1 < 2500) Then
                t = t + 1
            End If
            If wysEri And (yy1 > -2 And yy1 < 2500) Then
                t = t + 1
            End If
            If wysCzK And (horoskop <> "mundoskop") Then
                t = t + 1
            End If
            If wysChi And (yy1 > -2 And yy1 < 2500) Then
                t = t + 1
            End If

            If wysPkt And (bezdom1 <> "t") And (horoskop <> "mundoskop") Then
                t = t + 1
            End If
            If wysVtx And (bezdom1 <> "t") And (horoskop <> "mundoskop") Then
                t = t + 1
            End If
            ' As in the "k" branch, t is the count of unused optional slots, kept in 0 to 4, plus
            ' 1 for an out-of-range yy1 and plus 2 without houses or in mundoskop.
            t = 4 - t

            If t > 4 Then
                t = 4
            ElseIf t < 0 Then
                t = 0

            End If
            t = t - (yy1 < -1 Or yy1 >= 2500)
            If bezdom1 = "t" Or horoskop = "mundoskop" Then
                t = t + 2
            End If

        End If
        ' The cell width grows with t, for example t = 0 gives 85 / 17 = 5 and t = 4 gives 85 /
        ' 13, about 6.54; the 105 / 21 form allows for house-cusp rows.
        If Not (horoskop = "mundoskop") And (aspdom = False Or bezdom = "t") Then
            ow = 85 / (17 - t)
        Else
            ow = 105 / (21 - t)
        End If


        Dim k As Integer, m As Integer, m1 As Integer, p0 As Single, p As Single, p1 As Single, o1 As Single

        If lw = "k" Then
            m = 72 'polozenia 2, 3 planety
            o1 = 0.2
            m1 = -66 'znaki
        ElseIf horoskop = "mundoskop" Then
            m = 253
            ' Each matching t adds to m, because True is -1, for example t = 4 gives 253 + 18.
            m = m - 9 * (t = 1) - 9 * (t = 3) - 18 * (t = 4) - 15 * (t = 5)
            m = m - 12 * (t = 6) - 33 * (t = 7) - 24 * (t > 7)


            o1 = 14.2
            m1 = 11
        Else
            m = 72 'polozenia 2, 3 planety
            'v poz dla Mundoskopa - uwaga, jesli zmieniam dane v Karta Czasu, musze zmieniac tutaj!
            m = m - 9 * (t = 1) - 9 * (t = 3) - 18 * (t = 4) - 15 * (t = 5)
            m = m - 12 * (t = 6) - 33 * (t = 7) - 24 * (t > 7)


            ' With aspdom and houses, True is -1, so o1 becomes -3.8 and m1 becomes -88.
            o1 = 12.2 + 16 * (aspdom And bezdom <> "t")
            m1 = 0 + 88 * (aspdom And bezdom <> "t")
        End If
        If horoskop = "mundoskop" Then
            p0 = (446 - m + 181) / 17 * ow / 5
        Else
            If Not (aspdom) Or bezdom = "t" Then
                ' Row step example: m = 72 and ow = 5 give 374 / 17 * 5 / 5 = 22.
                p0 = (446 - m) / 17 * ow / 5
            Else
                p0 = (446 - m1 - m) / 21 * ow / 5
            End If

        End If

        ' Column step is seven cell widths, for example 35 when ow = 5.
        p = 7 * ow
        hlocate(o1 + p0 / 11 + (m - 72) / 5.5 + 0.2 + 0.1 * drukuj, (p) / 14 - 2.8 + 2.5 + 0.125 * t)
        hSize(16)
        barwa2(1)
        hName("Astrolog1")
        hprint("!", graph)


        Dim k2 As Integer = 0

        ' li counts rows skipped so far and is used to shift filled cells upward.
        li = 0
        lk = 0

        Dim p2 As Single


        ' The upper bound is 20, or 24 when aspdom and houses are on outside mundoskop, since -4 *
        ' True is +4.
        For i = 2 To (20 - 4 * (aspdom And bezdom <> "t" And horoskop <> "mundoskop"))

            ' Each branch of this chain hides row i; only the final Else draws it, so k2 numbers
            ' only drawn rows.
            If lw = "%" And (i > 14 Or (ir1 = 1 And (((i > ip1 + (i = 12)) And i < 13) Or (i = 6 And ip1 < 12)))) Then
                li = li + 1
            ElseIf i = 6 And wysCer = False Or i = 12 And wysEri = False Or i = 16 And (wysCzK = False Or horoskop = "mundoskop") Or i = 17 And wysChi = False Or i = 19 And wysVtx = False Or i = 20 And wysPkt = False Then

                li = li + 1



            ElseIf (i = 6 Or i = 11 Or i = 12 Or i = 17) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Then

                li = li + 1


            ElseIf lw = "k" And (sA(i) = 1000 Or sB(i) = 1000) Then

                li = li + 1

            ElseIf (bezdom1 = "t" Or horoskop = "mundoskop") And (i = 13 Or i = 14 Or (i = 19 And wysVtx = True) Or (i = 20 And wysPkt = True) Or (i > 20 And aspdom)) Then

                li = li + 1
            ElseIf i = 18 Then

                li = li + 1

            Else


                k2 = k2 + 1

                ' n is the horizontal centre of row k2, reused for every cell and the row label.
                hlocate(o1 + p0 / 5.5 * k2 + (m - 72) / 5.5, (p - 4) / 14 - 0.5)   'zanaczanie aspektow
                n = o1 + p0 / 5.5 * (k2 + 0.5) + (m - 72) / 5.5
                m2 = kolumna
                hName("Astrolog1")
                lj = 0

                ' The inner chain mirrors the row filter so lj counts only visible columns.
                For k = 1 To i - 1

                    ' Rows above 20 need aspdom, and mundoskop stops after 17.
                    If i > 20 And Not aspdom Or (i > 17 And horoskop = "mundoskop") Then Exit For


                    lj = lj + 1

                    If lw = "%" And (k > 14 Or (ir1 = 1 And (((k > ip1 + (k = 12)) And k < 13) Or (k = 6 And ip1 < 12)))) Then

                        lj = lj - 1
                    ElseIf k = 6 And wysCer = False Or k = 12 And wysEri = False Or k = 16 And (wysCzK = False Or horoskop = "mundoskop") Or k = 17 And wysChi = False Or k = 19 And wysVtx = False Or k = 20 And wysPkt = False Then

                        lj = lj - 1

                    ElseIf (k = 6 Or k = 11 Or k = 12 Or k = 17) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Then

                        lj = lj - 1

                    ElseIf lw = "k" And (sA(k) = 1000 Or sB(k) = 1000) Then


                        lj = lj - 1

                    ElseIf (bezdom1 = "t" Or horoskop = "mundoskop") And (k = 13 Or k = 14 Or (k = 19 And wysVtx = True) Or (k = 20 And wysPkt = True) Or (k > 20 And aspdom)) Then

                        lj = lj - 1
                    ElseIf k = 18 Then

                        lj = lj - 1
                    Else

                        ' Only codes 1 to 15 print; other values leave the cell blank, but the
                        ' cursor still advances below.
                        If av(i, k) > 0 And av(i, k) < 16 Then

                            If av(i, k) < 8 Then

                                ' Codes below 8 are tallied and drawn larger and bold; codes 8 to
                                ' 15 use size 14 and a lower offset.
                                ha(av(i, k)) = ha(av(i, k)) + 1
                                hlocate(n - (0.3), m2 + ow / 8 - ow / (9 - t) / 5)
                                hSize(16) 'zanaczanie aspektow
                                fontStyl = FontStyle.Bold

                            Else
                                hlocate(n - (0.2), m2 + ow / 8 - ow / (9 - t) / 5 + 0.3)
                                hSize(14) 'zanaczanie aspektow

                            End If
                            If kolAsp Then
                                ' The fill rectangle spans one column p and one row p0, placed by
                                ' visible column lj and by row i less skipped rows li.
                                p1 = 4 + p * (lj - 1)
                                p2 = m + m1 + p0 * (i - 1 - li)
                                If av(i, k) = 1 Then
                                    barwa = Color.FromArgb(255, 255, 128)
                                ElseIf av(i, k) = 4 Or av(i, k) = 6 Or av(i, k) = 7 Then
                                    barwa = Color.FromArgb(255, 128, 128)
                                ElseIf av(i, k) = 2 Or av(i, k) = 3 Or av(i, k) = 5 Then
                                    barwa = Color.FromArgb(128, 255, 128)
                                Else
                                    barwa = Color.LightGray
                                End If
                                hprostokatpelny(p1, p2, p1 - p, p2 - p0, graph)

                                barwa = Color.Black
                            Else
                                barwa1(av(i, k))
                            End If
                            ' The glyph is the character of kk at the position given by the aspect
                            ' code.
                            hprint(Mid(kk, av(i, k), 1), graph)
                            hName("Arial")
                            fontStyl = FontStyle.Regular
                            hSize(7.5) 'zanaczanie aspektow
                            If kolAsp Then
                                barwa = Color.Black
                            Else
                                barwa = atrament
                            End If
                            hlocate(n + 1 - 0.2 * (lw = "k"), m2 + (5 * ow / 8) + 0.1 - ow / (9 - t) / 5)
                            If gr(i, k) = 1 Then
                                fontStyl = FontStyle.Underline
                            End If
                            ' Str pads a non-negative number with a leading space, so one
                            ' character is kept, or two when ay is 10: 7 prints "7" and 10 prints
                            ' "10".
                            hprint(Right(Str(ay(i, k)), 1 - (ay(i, k) = 10)), graph)
                            fontStyl = FontStyle.Regular
                            hName("Astrolog1")
                        End If

                        ' Steps one cell width right and reads the new position back into m2 for
                        ' the next column.
                        hlocate(n, m2 + ow)
                        m2 = kolumna
                    End If
                Next k

                hlocate(n + 0.2 + 0.1 * (i < 13 And drukuj) + 0.2 * ((i = 13 Or i = 14) And drukuj) - 0.4 * (i = 20), m2 - 0.4 * (i = 20) + 0.1 * ow + ow * (i - 21 + 0.05) * ((i > 20) And aspdom) - ((aspdom) And (i = 21 Or i = 22)))
                ' Labels for rows above 14 use size 18.
                hSize(16 + 2 * (i > 14))
                barwa2(i)
                If i < 18 Then
                    hName("Astrolog1")
                    hprint(Mid(pla, i, 1), graph)
                ElseIf i = 19 And wysVtx And ((bezdom1 <> "t")) Then
                    hName("Astrolog5")
                    hprint("$", graph)
                ElseIf i = 20 And wysPkt And ((bezdom1 <> "t")) Then
                    hName("Astrolog5")
                    hprint("P", graph)
                ElseIf i > 20 Then
                    hName("Arial")
                    kredka(16)
                    If i < 23 Then
                        ' Rows 21 and 22 are labelled "2" and "3", and rows 23 and 24 "11" and
                        ' "12".
                        hprint(Trim((i - 19).ToString()), graph)
                    Else
                        hprint(Trim((i - 12).ToString()), graph)
                    End If
                End If
            End If


            ' liczby aspektow

        Next i
        barwa = atrament


        If horoskop <> "mundoskop" Then
            ileasp(graph)
        End If


        'barw oczka

        k2 = 17 - t - 4 * (aspdom And bezdom <> "t" And horoskop <> "mundoskop")


        For i = 0 To k2
            ' Horizontal rules at y = m + m1 + p0 * i end one column past i; True = -1 shortens
            ' the last rule and, with houses on, the last three as well, which gives the staircase
            ' edge.
            hline(4, m + m1 + p0 * (i), 4 + p * (i + 1) + p * (i = k2) + p * (i > k2 - 4 And aspdom And bezdom <> "t" And horoskop <> "mundoskop") + p * (i > k2 - 3 And aspdom And bezdom <> "t" And horoskop <> "mundoskop") + p * (i > k2 - 2 And aspdom And bezdom <> "t" And horoskop <> "mundoskop"), m + m1 + p0 * (i), graph)



            If i <= 17 - t - (aspdom And bezdom <> "t" And horoskop <> "mundoskop") Then
                ' Vertical rules run from the row above down to the bottom; at i = 0 the -p0 terms
                ' cancel so the first rule starts at the table top.
                hline(4 + p * i, m + m1 + p0 * (i - 1) - p0 * (i = 0), 4 + p * i, m + m1 + p0 * k2, graph)
            End If
        Next
    End Sub

End Module
