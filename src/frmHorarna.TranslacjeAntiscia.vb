' Finds, for each pair of bodies indexed 1 to 12, a third body that lies between them by degree
' within the sign and matches both through the ds, ho, de or day/night tables, and stores it in
' hortra; it also prints an Antiscia table onto a Graphics surface. BadajTranslacje only reads the
' s1, porb, horczas, horczas1, horczas2, grhor and av arrays and leaves its result in the hortra
' field. Antiscia reads s1 and prints through hlocate and hprint, moving the cursor held in wiersz
' and kolumna. At its end it copies the ...pam values back into d, m, y, g, f and skd and calls
' datybiez.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by BadajTranslacje. Indices 1 to 12 are used. hortra(i, k) holds the index h of the
    ''' body chosen for the pair, or 0 if none.
    ''' </summary>
    Dim hortra(12, 12) As Integer


    Private Sub BadajTranslacje()
        Dim h, i, k As Byte
        Dim x, X1, X2 As Double
        ' wer(i, k) keeps the best candidate found so far for the pair across the h loop. Inside
        ' that loop, hortra(i, k) is only a scratch flag for the two matching tests.
        Dim wer(12, 12) As Integer

        For i = 1 To 12
            For k = 1 To 12
                hortra(i, k) = 0
                wer(i, k) = 0
            Next
        Next

        For i = 1 To 12
            ' This is the position within its 30-degree sign. For example, s1 = 47.5 gives 47.5 -
            ' 30 * Int(1.583) = 17.5.
            X1 = s1(i) - 30 * Int(s1(i) / 30)
            For k = 1 To 12
                X2 = s1(k) - 30 * Int(s1(k) / 30)
                ' A pair is skipped when horczas2(k, i) or grhor(i, k) is nonzero. Bodies 6 and 12
                ' take part only when wysCer and wysEri allow them.
                If k <> i And horczas2(k, i) = 0 And grhor(i, k) = 0 Then
                    If k = 6 Or i = 6 Then If wysCer = False Then GoTo Skok1734
                    If k = 12 Or i = 12 Then If wysEri = False Then GoTo Skok1734


                    For h = 1 To 12
                        x = s1(h) - 30 * Int(s1(h) / 30)
                        ' If av flags any of the three pairings, the candidate is skipped unless
                        ' the chkPółsekstyl box on frmHorPlan is checked.
                        If ((av(i, h) = 1) Or (av(k, h) = 1) Or (av(i, k) = 1)) And My.Forms.frmHorPlan.chkPółsekstyl.Checked = False Then GoTo Skok1705
                        If grhor(i, k) > 0 Then GoTo Skok1705

                        If h = k Then GoTo Skok1705
                        If h = i Then GoTo Skok1705
                        If h = 6 And wysCer = False Then GoTo Skok1705
                        If h = 12 And wysEri = False Then GoTo Skok1705
                        ' h must lie between i and k within the sign (X1 <= x <= X2), so a pair
                        ' where s1(i) is later in its sign than s1(k) finds no h.
                        If x < X1 Then GoTo Skok1705
                        If x > X2 Then GoTo Skok1705
                        If Math.Abs(x - X1) > (porb(i) + porb(h)) Then GoTo Skok1705
                        ' VB's And binds tighter than Or here. h passes if it is within the
                        ' combined orb of k, or if horczas1(k, h) is positive and below both
                        ' horczas(k) and horczas(i).
                        If Not (Math.Abs(X2 - x) < (porb(k) + porb(h)) Or horczas1(k, h) > 0 And (horczas1(k, h) < horczas(k) And horczas1(k, h) < horczas(i))) Then GoTo Skok1705

                        ' h must match i by the first test that succeeds: a shared ds(1)/ds(2)
                        ' value, an equal ds(3), ho or de, or an equal digit at position da() of
                        ' zywd (day) or zywn (night).
                        If (ds(1, i) = ds(1, h)) Or (ds(1, i) = ds(2, h)) Or
                           (ds(2, i) = ds(1, h)) Or (ds(2, i) = ds(2, h)) Then
                            hortra(i, k) = h
                        ElseIf ds(3, i) = ds(3, h) Then
                            hortra(i, k) = h
                        ElseIf ho(h) = ho(i) Then
                            hortra(i, k) = h
                        ElseIf de(h) = de(i) Then
                            hortra(i, k) = h
                        ElseIf wyraz = "dzień" And
                            Val(Mid(zywd, da(h), 1)) = Val(Mid(zywd, da(i), 1)) Then
                            hortra(i, k) = h
                        ElseIf wyraz = "noc" And
                            Val(Mid(zywn, da(h), 1)) = Val(Mid(zywn, da(i), 1)) Then
                            hortra(i, k) = h
                        End If
                        If hortra(i, k) <> h Then GoTo Skok1705
                        ' The flag is cleared so that the same tests can be repeated against k.
                        hortra(i, k) = 0
                        If (ds(1, k) = ds(1, h)) Or (ds(1, k) = ds(2, h)) Or
                            (ds(2, k) = ds(1, h)) Or (ds(2, k) = ds(2, h)) Then
                            hortra(i, k) = h
                        ElseIf ds(3, k) = ds(3, h) Then
                            hortra(i, k) = h
                        ElseIf ho(h) = ho(k) Then
                            hortra(i, k) = h
                        ElseIf de(h) = de(k) Then
                            hortra(i, k) = h
                        ElseIf wyraz = "dzień" And
                        Val(Mid(zywd, da(h), 1)) = Val(Mid(zywd, da(k), 1)) Then
                            hortra(i, k) = h
                        ElseIf wyraz = "noc" And
                            Val(Mid(zywn, da(h), 1)) = Val(Mid(zywn, da(k), 1)) Then
                            hortra(i, k) = h
                        End If
                        If hortra(i, k) <> h Then GoTo Skok1705
                        ' When an earlier h already passed for this pair, the two candidates are
                        ' compared. A candidate with a positive horczas2 value beats one without,
                        ' and a smaller positive value wins. If neither is positive, the smaller
                        ' horczas1 wins, and a tie goes to the new h.
                        If wer(i, k) > 0 Then
                            If horczas2(i, h) > 0 And horczas2(i, wer(i, k)) > 0 Then
                                If horczas2(i, wer(i, k)) < horczas2(i, h) Then
                                    hortra(i, k) = wer(i, k)
                                Else
                                    wer(i, k) = hortra(i, k)
                                End If
                            ElseIf horczas2(i, wer(i, k)) > 0 Then
                                hortra(i, k) = wer(i, k)
                            Else
                                If (horczas2(i, h) > 0) Then
                                    wer(i, k) = hortra(i, k)
                                ElseIf horczas1(i, wer(i, k)) < horczas1(i, h) Then
                                    hortra(i, k) = wer(i, k)
                                Else
                                    wer(i, k) = hortra(i, k)
                                End If
                            End If
                        Else
                            wer(i, k) = hortra(i, k)
                        End If
Skok1705:
                    Next
Skok1734:
                End If
            Next
        Next
        ' Makes the result symmetric: a pair found only as (i, k) is copied to (k, i), but an
        ' existing (k, i) entry is never overwritten.
        For i = 1 To 12
            For k = 1 To 12
                If hortra(i, k) > 0 And hortra(k, i) = 0 Then hortra(k, i) = hortra(i, k)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Entries with s1 of 1000 are treated as absent. For each pair with j &lt;= h1, including a
    ''' body with itself, it lists those where s1(h1) is within 4 degrees of the antiscion of j or
    ''' of its opposite point.
    ''' </summary>
    Sub Antiscia(ByVal graph As Graphics)
        Dim s_ant(20), zap(18, 18) As Double
        Dim j, h1, k As Short
        hlocate(wiersz, 1)
        hprint("A n t i s c i a", graph)
        hprint("", graph)
        For k = 0 To 18
            ' The antiscion is the mirror image about 0/180 degrees, normalised to 0..360 with
            ' Int, which rounds toward minus infinity. For example, s1 = 200 gives -20, then -20 -
            ' 360 * (-1) = 340.
            If s1(k) < 1000 Then
                s_ant(k) = 180 - s1(k)
                s_ant(k) = s_ant(k) - (360) * Int(s_ant(k) / 360)
            End If
        Next k
        ' jk counts printed entries on the current line; see the wrap below.
        jk = 0
        For h1 = 0 To 18
            If s1(h1) <> 1000 Then
                For j = 0 To h1
                    If s1(j) <> 1000 Then
                        ' The separation is folded to 0..180. For example, 350 and 10 give 340,
                        ' and 360 - 340 = 20.
                        zet = Math.Abs(s1(h1) - s_ant(j))
                        If zet > 180 Then zet = 360 - zet
                        If zet <= 4 Then
                            zap(h1, j) = 1
                        ElseIf Math.Abs(zet - 180) <= 4 Then
                            zet = Math.Abs(zet - 180)
                            zap(h1, j) = 7
                        Else
                            zap(h1, j) = 0
                        End If
                        hName("Astrolog1")
                        If zap(h1, j) > 0 Then
                            ' Index 0 has no character in pla and is drawn as "L" in the Astrolog2
                            ' font, here and for j below.
                            If h1 > 0 Then
                                barwa2(h1)
                                hName("Astrolog1")
                                hprint(Mid(pla, h1, 1), graph)
                            Else
                                barwa = atrament
                                hName("Astrolog2")
                                hprint("L", graph)
                            End If
                            ' Backs the cursor up half a column so the next glyph sits close to
                            ' the previous one.
                            hlocate(wiersz, kolumna - (0.5))
                            If zap(h1, j) = 1 Then

                                barwa1(1)
                                hprint(Mid(kk, 1, 1), graph)
                                hlocate(wiersz, kolumna - (0.5))
                                If j > 0 Then
                                    barwa2(j)
                                    hName("Astrolog1")
                                    hprint(Mid(pla, j, 1), graph)
                                Else
                                    barwa = atrament
                                    hName("Astrolog2")
                                    hprint("L", graph)
                                End If
                                hName("Arial")
                                barwa = atrament
                                ' The orb is printed raised by 0.2 rows, then the cursor drops
                                ' back and moves on half a column.
                                hlocate(wiersz - (0.2), kolumna - (0.5))
                                ' CInt uses banker's rounding, so an orb of 2.5 prints as 2 and
                                ' 3.5 prints as 4.
                                hprint(CInt(zet).ToString + " ", graph)
                                hlocate(wiersz + (0.2), kolumna + (0.5))

                            ElseIf zap(h1, j) = 7 Then

                                barwa1(7)
                                hprint(Mid(kk, 7, 1), graph)
                                hlocate(wiersz, kolumna - (0.5))
                                If j > 0 Then
                                    barwa2(j)
                                    hName("Astrolog1")
                                    hprint(Mid(pla, j, 1), graph)
                                Else
                                    barwa = atrament
                                    hName("Astrolog2")
                                    hprint("L", graph)
                                End If
                                hName("Arial")
                                barwa = atrament
                                hlocate(wiersz - (0.2), kolumna - (0.5))
                                hprint(CInt(zet).ToString + " ", graph)
                                hlocate(wiersz + (0.2), kolumna + (0.5))

                            End If
                            ' After 13 entries an empty hprint starts a new line and the counter
                            ' resets.
                            jk += 1
                            If jk = 13 Then
                                hprint("", graph)
                                jk = 0
                            End If

                        End If
                    End If
                Next
            End If
        Next
        ' The saved values are copied back into d, m, y, g, f and skd before datybiez is called.
        d = dpam
        m = mpam
        y = ypam
        g = gpam
        f = fpam
        skd = skdpam
        datybiez()
    End Sub


End Class
