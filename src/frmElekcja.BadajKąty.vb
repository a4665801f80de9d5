' Finds, inside each time window j1..j2, the moments when the moving value ssl meets the target
' ssol, and stores the resulting spans as start/end pairs in elep/elek, counted by lk. badajKąty
' picks the pair of values from elekrok, syt, nr, the current window's elcprim/eldprim and the
' form's option buttons. On each window's first pass (n0 = 2) it decides whether the window opens
' inside or outside a span, then alternates between hunting a span's start (n0 = 0) and its end
' (n0 = 1). Each meeting point is found at Dalej1 by a damped correction of f, then unit steps and
' linear interpolation, after which badf, badg, badd, datajul, gdwa and uni run and jd is compared
' with j2. All of this state lives in class-level fields, and unless a mode returns early at
' koniec560 the new spans replace elc/eld and ele, so a later call searches only inside them.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' nr picks one variant inside the mode set by elekrok and syt: which source index, which band
    ''' table and which x entry is used. In several modes its parity also matters, and at koniec560
    ''' it decides whether results are copied back; for example elekrok 10 with syt 4 returns
    ''' without copying only when nr is below 10.
    ''' </summary>
    Private Sub badajKąty(ByVal nr As Byte)
        Dim f1 As Double
        ' Any runtime error in the routine, such as an index past the end of elep or elek as lk
        ' grows, lands at err_badaniekatow, which only shows a message; spans gathered so far stay
        ' in elep/elek, and elc/eld and ele are not replaced.
        On Error GoTo err_badaniekatow
        ' lk is cleared except in elekrok 10, in elekrok 2 with syt 2, and in elekrok 11 with syt
        ' 3 when nr > 0; in those cases spans found by earlier calls stay in elep/elek and new
        ' ones are appended after them. Each Not covers its whole parenthesised pair.
        If elekrok <> 10 And Not (elekrok = 2 And syt = 2) And Not (elekrok = 11 And syt = 3 And nr > 0) Then lk = 0
        ' lek counts spans closed while elekrok = 2 and syt = 2, and restarts on every call.
        lek = 0
        ' In the mode handled by HarmoniaWładców1/2, lj restarts its cycle at 1 and the pending
        ' bounds ele1/ele2 are emptied, so nothing from a previous call is intersected into the
        ' new spans.
        If (elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0))) Then lj = 1 : ele1 = 0 : ele2 = 0
        lh = lm / 15
        ' krok is the damping factor of the coarse correction at Dalej1 and is halved on
        ' overshoot; esol is the phase of that search (0 not started, 1 coarse, 2 unit stepping);
        ' w counts coarse steps for the 32764 guard.
        Dim krok As Double = 2 : esol = 0 : Dim w As Integer = 0
        ' And binds before Or, so this reads (elekrok 7, syt not 1) or (elekrok 10, syt not 7, nr
        ' > 0) or (elekrok 11, syt not 3). Those modes walk ik windows from ela/elb; all others
        ' walk ele windows from elc/eld, which the end of this routine rewrites, so successive
        ' calls can narrow the same list.
        If elekrok = 7 And syt <> 1 Or elekrok = 10 And syt <> 7 And nr > 0 Or elekrok = 11 And syt <> 3 Then kj = ik Else kj = ele
        ' Each window is searched on its own, but lk carries across windows, so spans from all
        ' windows land in one list in window order.
        For nrI As Int16 = 1 To kj
            x1 = eldprim(nrI) : x2 = elcprim(nrI)
            ' The same three-part test as for kj, so the window bounds and the window count always
            ' come from the same pair of arrays.
            If elekrok = 7 And syt <> 1 Or elekrok = 10 And syt <> 7 And nr > 0 Or elekrok = 11 And syt <> 3 Then
                j1 = ela(nrI) : j2 = elb(nrI)
            Else
                j1 = elc(nrI) : j2 = eld(nrI)
            End If
            ' The search starts at the window start; when unic = 1, dete runs before datakal(5).
            jd = j1
            If unic = 1 Then dete()
            ' n0 = 2 marks a window's first pass: the mode branch below only classifies whether
            ' the window opens inside a span (n0 becomes 1 and the span starts at j1) or outside
            ' one (n0 becomes 0), and picks the edge to hunt.
            datakal(5) : n0 = 2
            ' Each pass sets ssl and ssol for the current mode, then Dalej1 moves f toward the
            ' point where they meet. The loop ends by Exit Do, by Exit Sub or by the jump to
            ' koniec560; GoTo odlabelowanie starts a new pass without running the correction.
            Do
                ObliczDomy()
                ' elekrok 2, syt 2: ssol is read from s after slonce and pozycje2, and compared
                ' with an x entry chosen by nr, lj and n0.
                If elekrok = 2 And syt = 2 Then
                    v = jd - 2451545 : ipoz = 1 : slonce()
                    ' A True comparison is -1 in arithmetic, so each negated term is 1 or 0: with
                    ' nr = 3 and optTradycyjne unchecked, ipoz = 5 + 6*1*1 = 11; in every other
                    ' case ipoz = 5.
                    ipoz = 5 + 6 * -(nr = 1 Or nr = 3) * -(optTradycyjne.Checked = False) : pozycje2(ipoz, 0)
                    ssol = s(ipoz) : domy("anelek")
                    ' n0 = 0 means the span has not started, and ssl is the x entry whose crossing
                    ' opens it. lj 1 and 2 are two spans per window; with optTradycyjne checked,
                    ' nr 1 and 3 use one fixed entry whatever lj is.
                    If n0 = 0 Then
                        If nr = 0 Then
                            If lj = 1 Then
                                ssl = x(2)
                            ElseIf lj = 2 Then
                                ssl = x(11)
                            End If
                        ElseIf nr = 1 Then
                            If optTradycyjne.Checked = False Then
                                If lj = 1 Then
                                    ssl = x(6)
                                ElseIf lj = 2 Then
                                    ssl = x(9)
                                End If
                            Else
                                ssl = x(9)
                            End If
                        ElseIf nr = 2 Then
                            If lj = 1 Then
                                ssl = x(5)
                            ElseIf lj = 2 Then
                                ssl = x(8)
                            End If
                        ElseIf nr = 3 Then
                            If optTradycyjne.Checked = False Then
                                If lj = 1 Then
                                    ssl = x(3)
                                ElseIf lj = 2 Then
                                    ssl = x(12)
                                End If
                            Else
                                ssl = x(3)
                            End If
                        End If
                    ElseIf n0 = 1 Then
                        If nr = 0 Then
                            If lj = 1 Then
                                ssl = x(1)
                            ElseIf lj = 2 Then
                                ssl = x(10)
                            End If
                        ElseIf nr = 1 Then
                            If optTradycyjne.Checked = False Then
                                If lj = 1 Then
                                    ssl = x(5)
                                ElseIf lj = 2 Then
                                    ssl = x(8)
                                End If
                            Else
                                ssl = x(8)
                            End If
                        ElseIf nr = 2 Then
                            If lj = 1 Then
                                ssl = x(4)
                            ElseIf lj = 2 Then
                                ssl = x(7)
                            End If
                        ElseIf nr = 3 Then
                            If optTradycyjne.Checked = False Then
                                If lj = 1 Then
                                    ssl = x(2)
                                ElseIf lj = 2 Then
                                    ssl = x(11)
                                End If
                            Else
                                ssl = x(2)
                            End If
                        End If
                    ElseIf n0 = 2 Then
                        ' xasc is how far ssol lies past x(1), reduced into 0..360 by subtracting
                        ' 360*Int(...). For example, ssol = 20 and x(1) = 350 give -330 - 360*(-1)
                        ' = 30.
                        xasc = ssol - x(1) - 360 * Int((ssol - x(1)) / 360)
                        pax = 0
                        For i As Byte = 1 To 12
                            ' For i = 12 the comparison is -1, so the index is 12 + 1 - 12 = 1 and
                            ' the last segment runs from x(12) round to x(1). A negative width
                            ' gains 360, and csol becomes the first segment whose running total
                            ' pax exceeds xasc. For example, x(1) = 100, x(2) = 130 and xasc = 15
                            ' give pad(1) = 30 and csol = 1.
                            pad(i) = x(i + 1 + 12 * (i = 12)) - x(i)
                            If pad(i) < 0 Then pad(i) = 360 + pad(i)
                            pax = pax + pad(i)
                            If xasc < pax Then csol = i : Exit For
                        Next
                        ' If no segment was hit, meaning xasc is not below the full total, csol
                        ' falls back to 1. After Exit For this test is false, because pax already
                        ' exceeds xasc.
                        If xasc >= pax Then csol = 1
                        ' For nr = 0: csol 1 or 10 means a span is already open (n0 = 1, closing
                        ' at x(1) or x(10)). csol 2–7 or 11–12 waits for x(2) or x(11). csol 8 or
                        ' 9 adds 12 to g and goes straight to the next pass without a correction.
                        If nr = 0 Then
                            If csol = 1 Then
                                lj = 1 : n0 = 1 : ssl = x(1)
                            ElseIf csol > 1 And csol < 8 Then
                                lj = 1 : n0 = 0 : ssl = x(2)
                            ElseIf csol = 8 Or csol = 9 Then
                                g = g + 12 : GoTo odlabelowanie
                            ElseIf csol = 10 Then
                                lj = 2 : n0 = 1 : ssl = x(10)
                            ElseIf csol > 10 Then
                                lj = 2 : n0 = 0 : ssl = x(11)
                            End If
                        ElseIf nr = 1 Then
                            ' With optTradycyjne checked, csol 5 and 6 are skipped in the same way
                            ' as 3 and 4.
                            If csol = 3 Or csol = 4 Or ((csol = 5 Or csol = 6) And optTradycyjne.Checked = True) Then g = g + 12 : GoTo odlabelowanie
                            If csol = 5 Then
                                lj = 1 : n0 = 1 : ssl = x(5)
                            ElseIf csol = 6 Or csol = 7 Then
                                lj = 1 : n0 = 0 : ssl = x(6)
                            ElseIf csol = 8 Then
                                lj = 2 : n0 = 1 : ssl = x(8)
                            ElseIf csol < 3 Or csol > 8 Then
                                lj = 2 : n0 = 0 : ssl = x(9)
                            End If
                        ElseIf nr = 2 Then
                            If csol = 2 Or csol = 3 Then g = g + 12 : GoTo odlabelowanie
                            If csol = 4 Then
                                lj = 1 : n0 = 1 : ssl = x(4)
                            ElseIf csol = 5 Or csol = 6 Then
                                lj = 1 : n0 = 0 : ssl = x(5)
                            ElseIf csol = 7 Then
                                lj = 2 : n0 = 1 : ssl = x(7)
                            ElseIf csol = 1 Or csol > 7 Then
                                lj = 2 : n0 = 0 : ssl = x(8)
                            End If
                        ElseIf nr = 3 Then
                            If csol = 2 Then
                                lj = 1 : n0 = 1 : ssl = x(2)
                            ElseIf csol > 2 And csol < 9 Then
                                lj = 1 : n0 = 0 : ssl = x(3)
                            ElseIf csol = 9 Or csol = 10 Or ((csol < 2 Or csol > 9) And optTradycyjne.Checked) Then
                                g = g + 12 : GoTo odlabelowanie
                            ElseIf csol = 11 Then
                                lj = 2 : n0 = 1 : ssl = x(11)
                            ElseIf csol = 1 Or csol = 12 Then
                                lj = 2 : n0 = 0 : ssl = x(12)
                            End If
                        End If
                        ' A window that opens inside a span starts it at j1; the following passes
                        ' hunt its end.
                        If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                    End If
                ElseIf elekrok = 6 Then
                    ssl = x(10) : h2 = 1
                    ' Bands are keyed by nr and k2. Inside [a, b), n0 = 1 and ssol = b is the
                    ' exit; otherwise n0 = 0 and ssol = a is the entry. For nr = 1, k2 = 1 and ssl
                    ' = 160, the window is inside and hunts 180.
                    If n0 = 2 Then
                        lj = 1
                        If nr = 0 And k2 = 1 Then
                            If ssl >= 0 And ssl < 30 Then
                                n0 = 1 : ssol = 30
                            Else
                                n0 = 0 : ssol = 360
                            End If
                        ElseIf nr = 1 And k2 = 1 Then
                            If ssl >= 150 And ssl < 180 Then
                                n0 = 1 : ssol = 180
                            Else
                                n0 = 0 : ssol = 150
                            End If
                        ElseIf nr = 2 And k2 = 1 Then
                            If ssl >= 240 And ssl < 270 Then
                                n0 = 1 : ssol = 270
                            Else
                                n0 = 0 : ssol = 240
                            End If
                        ElseIf nr = 3 And k2 = 1 Then
                            If ssl >= 270 And ssl < 300 Then
                                n0 = 1 : ssol = 300
                            Else
                                n0 = 0 : ssol = 270
                            End If
                        ElseIf (nr = 4 And k2 = 1) Or (nr = 3 And k2 = 2) Then
                            If ssl >= 300 And ssl < 330 Then
                                n0 = 1 : ssol = 330
                            Else
                                n0 = 0 : ssol = 300
                            End If
                        ElseIf (nr = 5 And k2 = 1) Or (nr = 2 And k2 = 2) Then
                            If ssl >= 330 And ssl < 360 Then
                                n0 = 1 : ssol = 360
                            Else
                                n0 = 0 : ssol = 330
                            End If
                        ElseIf (nr = 6 And k2 = 1) Or (nr = 0 And k2 = 2) Then
                            If ssl >= 210 And ssl < 240 Then
                                n0 = 1 : ssol = 240
                            Else
                                n0 = 0 : ssol = 210
                            End If
                        ElseIf nr = 7 And k2 = 1 Then
                            If ssl >= 30 And ssl < 60 Then
                                n0 = 1 : ssol = 60
                            Else
                                n0 = 0 : ssol = 30
                            End If
                        ElseIf k2 = 2 Then
                            GoTo koniec560
                        End If
                        If n0 = 0 Then
                            ' Outside the band, g moves ahead by the forward angle to the entry,
                            ' counted in steps of 15, before the next pass. ssol = 150 and ssl =
                            ' 100 give xsol = 50 and g + 3; ssl = 170 gives -20 → 340 and g + 22.
                            xsol = ssol - ssl
                            xsol = xsol - 360 * Int(xsol / 360)
                            g = g + Int(xsol / 15) : GoTo odlabelowanie
                        ElseIf n0 = 1 Then
                            ' Already inside the band, so the span starts at j1.
                            lk = lk + 1 : elep(lk) = j1
                        End If
                    End If
                ElseIf elekrok = 7 Then
                    ' elekrok 7: ssl is x(1) compared with fixed band edges on a 30 grid. lj
                    ' counts which of up to four band pairs is current, and the tables differ by
                    ' syt and optKupno.
                    ssl = x(1)
                    If syt = 1 Then
                        If n0 = 2 Then
                            ' syt 1 example: ssl = 45 lies in [30, 60), so the window opens inside
                            ' pair 1 and hunts 60; ssl = 70 waits for 90 in pair 2.
                            If ssl < 30 Then
                                lj = 1 : n0 = 0 : ssol = 30
                            ElseIf ssl >= 30 And ssl < 60 Then
                                lj = 1 : n0 = 1 : ssol = 60
                            ElseIf ssl >= 60 And ssl < 90 Then
                                lj = 2 : n0 = 0 : ssol = 90
                            ElseIf ssl >= 90 And ssl < 150 Then
                                lj = 2 : n0 = 1 : ssol = 150
                            ElseIf ssl >= 150 And ssl < 180 Then
                                lj = 3 : n0 = 0 : ssol = 180
                            ElseIf ssl >= 180 And ssl < 240 Then
                                lj = 3 : n0 = 1 : ssol = 240
                            ElseIf ssl >= 240 And ssl < 270 Then
                                lj = 4 : n0 = 0 : ssol = 270
                            ElseIf ssl >= 270 And ssl < 330 Then
                                lj = 4 : n0 = 1 : ssol = 330
                            ElseIf ssl >= 330 Then
                                lj = 1 : n0 = 0 : ssol = 30
                            End If
                            If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                        End If
                    ElseIf syt = 2 Then
                        If n0 = 2 Then
                            If ssl < 30 Then
                                lj = 1 : n0 = 1 : ssol = 30
                            ElseIf ssl >= 30 And ssl < 210 Then
                                lj = 2 : n0 = 0 : ssol = 210
                            ElseIf ssl >= 210 And ssl < 240 Then
                                lj = 2 : n0 = 1 : ssol = 240
                            ElseIf ssl >= 240 Then
                                lj = 1 : n0 = 0 : ssol = 360
                            End If
                            If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                        End If
                    ElseIf (syt = 3 Or syt = 4) And optKupno.Checked Or syt = 5 Then
                        If n0 = 2 Then
                            If ssl < 30 Then
                                lj = 1 : n0 = 0 : ssol = 30
                            ElseIf ssl >= 30 And ssl < 60 Then
                                lj = 1 : n0 = 1 : ssol = 60
                            ElseIf ssl >= 60 And ssl < 120 Then
                                lj = 2 : n0 = 0 : ssol = 120
                            ElseIf ssl >= 120 And ssl < 150 Then
                                lj = 2 : n0 = 1 : ssol = 150
                            ElseIf ssl >= 150 And ssl < 210 Then
                                lj = 3 : n0 = 0 : ssol = 210
                            ElseIf ssl >= 210 And ssl < 240 Then
                                lj = 3 : n0 = 1 : ssol = 240
                            ElseIf ssl >= 240 And ssl < 300 Then
                                lj = 4 : n0 = 0 : ssol = 300
                            ElseIf ssl >= 300 And ssl < 330 Then
                                lj = 4 : n0 = 1 : ssol = 330
                            ElseIf ssl >= 330 Then
                                lj = 1 : n0 = 0 : ssol = 30
                            End If
                            If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                        End If
                    ElseIf (syt = 3 Or syt = 4) And optKupno.Checked = False Then
                        If n0 = 2 Then
                            If ssl < 30 Then
                                lj = 1 : n0 = 1 : ssol = 30
                            ElseIf ssl >= 30 And ssl < 60 Then
                                lj = 2 : n0 = 0 : ssol = 60
                            ElseIf ssl >= 60 And ssl < 120 Then
                                lj = 2 : n0 = 1 : ssol = 120
                            ElseIf ssl >= 120 And ssl < 150 Then
                                lj = 3 : n0 = 0 : ssol = 150
                            ElseIf ssl >= 150 And ssl < 210 Then
                                lj = 3 : n0 = 1 : ssol = 210
                            ElseIf ssl >= 210 And ssl < 240 Then
                                lj = 4 : n0 = 0 : ssol = 240
                            ElseIf ssl >= 240 And ssl < 300 Then
                                lj = 4 : n0 = 1 : ssol = 300
                            ElseIf ssl >= 300 And ssl < 330 Then
                                lj = 1 : n0 = 0 : ssol = 330
                            ElseIf ssl >= 330 Then
                                lj = 1 : n0 = 1 : ssol = 30
                            End If
                            If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                        End If
                    End If
                ElseIf elekrok = 9 Then
                    ' elekrok 9: ssol is read from s at an index picked by syt and nr. ssl is an x
                    ' entry chosen through lj and n0, or on the first pass through the segment
                    ' csol that holds ssol.
                    v = jd - 2451545 : ipoz = 1 : slonce()
                    If syt = 6 Or (syt = 1 And nr = 0) Or ((syt = 3 Or syt = 5) And nr = 1) Then
                        ipoz = 8 : WczytWspPlanet(ipoz)
                        ssol = s(8)
                    ElseIf (syt = 3 Or syt = 5) And nr = 0 Then
                        ipoz = 5 : WczytWspPlanet(ipoz)
                        ssol = s(5)
                    ElseIf (syt = 1 And nr = 1) Or ((syt = 3 Or syt = 5) And nr = 2) Then
                        ipoz = 9 : WczytWspPlanet(ipoz)
                        ssol = s(9)
                    ElseIf syt = 3 And nr > 2 Then
                        ' For syt 3 the index follows nr: nr = 3 reads s(10), nr = 4 reads s(11).
                        ipoz = 7 + nr : WczytWspPlanet(ipoz)
                        ssol = s(7 + nr)
                    End If
                    domy("anelek")
                    ' Entries of pairs 1–4 are x(1), x(10), x(7) and x(4); the matching exits
                    ' below are x(11), x(8), x(5) and x(2).
                    If n0 = 0 Then
                        If lj = 1 Then
                            ssl = x(1)
                        ElseIf lj = 2 Then
                            ssl = x(10)
                        ElseIf lj = 3 Then
                            ssl = x(7)
                        ElseIf lj = 4 Then
                            ssl = x(4)
                        End If
                    ElseIf n0 = 1 Then
                        If lj = 1 Then
                            ssl = x(11)
                        ElseIf lj = 2 Then
                            ssl = x(8)
                        ElseIf lj = 3 Then
                            ssl = x(5)
                        ElseIf lj = 4 Then
                            ssl = x(2)
                        End If
                    ElseIf n0 = 2 Then
                        xasc = ssol - x(1) - 360 * Int((ssol - x(1)) / 360)
                        pax = 0
                        For i As Byte = 1 To 12
                            pad(i) = x(i + 1 + 12 * (i = 12)) - x(i)
                            If pad(i) < 0 Then pad(i) = 360 + pad(i)
                            pax = pax + pad(i)
                            If xasc < pax Then csol = i : Exit For
                        Next
                        If xasc >= pax Then csol = 1
                        ' csol 1 waits for x(1); 11–12 are inside pair 1; 10 waits for x(10); 8–9
                        ' are inside pair 2; 7 waits for x(7); 5–6 are inside pair 3; 4 waits for
                        ' x(4); 2–3 are inside pair 4. Unlike elekrok 2, no segment is skipped.
                        If csol = 1 Then
                            lj = 1 : n0 = 0 : ssl = x(1)
                        ElseIf csol >= 11 Then
                            lj = 1 : n0 = 1 : ssl = x(11)
                        ElseIf csol = 10 Then
                            lj = 2 : n0 = 0 : ssl = x(10)
                        ElseIf csol >= 8 And csol < 10 Then
                            lj = 2 : n0 = 1 : ssl = x(8)
                        ElseIf csol = 7 Then
                            lj = 3 : n0 = 0 : ssl = x(7)
                        ElseIf csol >= 5 And csol < 7 Then
                            lj = 3 : n0 = 1 : ssl = x(5)
                        ElseIf csol = 4 Then
                            lj = 4 : n0 = 0 : ssl = x(4)
                        ElseIf csol >= 2 And csol < 4 Then
                            lj = 4 : n0 = 1 : ssl = x(2)
                        End If
                        If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                    End If
                ElseIf elekrok = 10 And syt = 1 And nr = 0 Then
                    ' elekrok 10, syt 1, nr 0: ssl is x(1) compared with fixed bands chosen by the
                    ' window's elcprim (and its eldprim for value 8) and by optTradycyjne.
                    ssl = x(1)
                    If n0 = 2 Then
                        ' For elcprim 5 without the traditional option, the bands are [0, 30) and
                        ' [180, 210). From 210 up the search waits for 360, which the wrap at
                        ' Dalej1 treats as 0.
                        If elcprim(nrI) = 5 Then
                            If optTradycyjne.Checked = False Then
                                If ssl >= 210 Then
                                    lj = 1 : n0 = 0 : ssol = 360
                                ElseIf ssl >= 0 And ssl < 30 Then
                                    lj = 1 : n0 = 1 : ssol = 30
                                ElseIf ssl >= 30 And ssl < 180 Then
                                    lj = 2 : n0 = 0 : ssol = 180
                                ElseIf ssl >= 180 And ssl < 210 Then
                                    lj = 2 : n0 = 1 : ssol = 210
                                End If
                            Else
                                If ssl >= 210 And ssl < 240 Then
                                    lj = 1 : n0 = 0 : ssol = 240
                                ElseIf ssl >= 240 Then
                                    lj = 1 : n0 = 1 : ssol = 360
                                ElseIf ssl >= 0 And ssl < 30 Then
                                    lj = 2 : n0 = 0 : ssol = 30
                                ElseIf ssl >= 30 And ssl < 60 Then
                                    lj = 2 : n0 = 1 : ssol = 60
                                ElseIf ssl >= 60 And ssl < 180 Then
                                    lj = 3 : n0 = 0 : ssol = 180
                                ElseIf ssl >= 180 And ssl < 210 Then
                                    lj = 3 : n0 = 1 : ssol = 210
                                End If
                            End If
                        ElseIf elcprim(nrI) = 7 Then
                            If optTradycyjne.Checked = False Then
                                If ssl < 60 Or ssl >= 270 Then
                                    lj = 1 : n0 = 0 : ssol = 60
                                ElseIf ssl >= 60 And ssl < 90 Then
                                    lj = 1 : n0 = 1 : ssol = 90
                                ElseIf ssl >= 90 And ssl < 240 Then
                                    lj = 2 : n0 = 0 : ssol = 240
                                ElseIf ssl >= 240 And ssl < 270 Then
                                    lj = 2 : n0 = 1 : ssol = 270
                                End If
                            Else
                                If ssl < 60 Then
                                    lj = 1 : n0 = 0 : ssol = 60
                                ElseIf ssl >= 60 And ssl < 90 Then
                                    lj = 1 : n0 = 1 : ssol = 90
                                ElseIf ssl >= 90 And ssl < 150 Then
                                    lj = 2 : n0 = 0 : ssol = 150
                                ElseIf ssl >= 150 And ssl < 180 Then
                                    lj = 2 : n0 = 1 : ssol = 180
                                ElseIf ssl >= 180 And ssl < 240 Then
                                    lj = 3 : n0 = 0 : ssol = 240
                                ElseIf ssl >= 240 And ssl < 270 Then
                                    lj = 3 : n0 = 1 : ssol = 270
                                ElseIf ssl >= 270 And ssl < 330 Then
                                    lj = 4 : n0 = 0 : ssol = 330
                                ElseIf ssl >= 330 Then
                                    lj = 4 : n0 = 1 : ssol = 360
                                End If
                            End If
                        ElseIf elcprim(nrI) = 8 Then
                            ' elcprim 8 has bands only for eldprim 1 with optTradycyjne checked,
                            ' or for eldprim 2; any other combination sets no band on this pass.
                            If eldprim(nrI) = 1 And optTradycyjne.Checked = True Then
                                If ssl < 120 Or ssl >= 330 Then
                                    lj = 1 : n0 = 0 : ssol = 120
                                ElseIf ssl >= 120 And ssl < 150 Then
                                    lj = 1 : n0 = 1 : ssol = 150
                                ElseIf ssl >= 150 And ssl < 300 Then
                                    lj = 2 : n0 = 0 : ssol = 300
                                ElseIf ssl >= 300 And ssl < 330 Then
                                    lj = 2 : n0 = 1 : ssol = 330
                                End If
                            ElseIf eldprim(nrI) = 2 Then
                                If ssl < 90 Or ssl >= 300 Then
                                    lj = 1 : n0 = 0 : ssol = 90
                                ElseIf ssl >= 90 And ssl < 120 Then
                                    lj = 1 : n0 = 1 : ssol = 120
                                ElseIf ssl >= 120 And ssl < 270 Then
                                    lj = 2 : n0 = 0 : ssol = 270
                                ElseIf ssl >= 270 And ssl < 300 Then
                                    lj = 2 : n0 = 1 : ssol = 300
                                End If
                            End If
                        ElseIf elcprim(nrI) = 9 Then
                            If ssl < 120 Or ssl >= 330 Then
                                lj = 1 : n0 = 0 : ssol = 120
                            ElseIf ssl >= 120 And ssl < 150 Then
                                lj = 1 : n0 = 1 : ssol = 150
                            ElseIf ssl >= 150 And ssl < 300 Then
                                lj = 2 : n0 = 0 : ssol = 300
                            ElseIf ssl >= 300 And ssl < 330 Then
                                lj = 2 : n0 = 1 : ssol = 330
                            End If
                        ElseIf elcprim(nrI) = 10 Then
                            If ssl < 150 Then
                                lj = 1 : n0 = 0 : ssol = 150
                            ElseIf ssl >= 150 And ssl < 180 Then
                                lj = 1 : n0 = 1 : ssol = 180
                            ElseIf ssl >= 180 And ssl < 330 Then
                                lj = 2 : n0 = 0 : ssol = 330
                            ElseIf ssl >= 330 Then
                                lj = 2 : n0 = 1 : ssol = 360
                            End If
                        ElseIf elcprim(nrI) = 11 Or elcprim(nrI) = 12 Then
                            If ssl < 30 Or ssl >= 240 Then
                                lj = 1 : n0 = 0 : ssol = 30
                            ElseIf ssl >= 30 And ssl < 60 Then
                                lj = 1 : n0 = 1 : ssol = 60
                            ElseIf ssl >= 60 And ssl < 210 Then
                                lj = 2 : n0 = 0 : ssol = 210
                            ElseIf ssl >= 210 And ssl < 240 Then
                                lj = 2 : n0 = 1 : ssol = 240
                            End If
                        End If
                        If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                    End If
                ElseIf (elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0))) Then
                    ' In this mode the pass is handed to HarmoniaWładców1. jest = 1 goes to the
                    ' next pass without a correction; n0 still at 2 means nothing was classified,
                    ' so the window is abandoned.
                    HarmoniaWładców1()
                    If jest = 1 Then
                        GoTo odlabelowanie
                    ElseIf n0 = 2 Then
                        Exit Do
                    End If
                ElseIf elekrok = 10 And syt = 1 And nr > 0 Then
                    ' elekrok 10, syt 1, nr > 0: ssl is x(1) moved back by 60*lj, so a meeting
                    ' means x(1) is 60, 120 and so on up to 360 ahead of ssol. orb widens the
                    ' entry side of each of the six pairs.
                    v = jd - 2451545 : ipoz = 1 : slonce()
                    ' True is -1, so nr = 2 gives 4 + 3 = 7 and any other nr gives 4; ssol is read
                    ' at the same index.
                    ipoz = 4 - 3 * (nr = 2) : WczytWspPlanet(ipoz)
                    ssol = s(4 - 3 * (nr = 2))
                    ssl = x(1)
                    ' While an entry is hunted, the offset is the multiple minus orb, so the span
                    ' opens orb before the exact multiple; the exit below uses the exact multiple.
                    If n0 = 0 Then
                        If lj = 1 Then
                            ssl = ssl - 60 + orb
                        ElseIf lj = 2 Then
                            ssl = ssl - 120 + orb
                        ElseIf lj = 3 Then
                            ssl = ssl - 180 + orb
                        ElseIf lj = 4 Then
                            ssl = ssl - 240 + orb
                        ElseIf lj = 5 Then
                            ssl = ssl - 300 + orb
                        ElseIf lj = 6 Then
                            ssl = ssl - 360 + orb
                        End If
                    ElseIf n0 = 1 Then
                        If lj = 1 Then
                            ssl = ssl - 60
                        ElseIf lj = 2 Then
                            ssl = ssl - 120
                        ElseIf lj = 3 Then
                            ssl = ssl - 180
                        ElseIf lj = 4 Then
                            ssl = ssl - 240
                        ElseIf lj = 5 Then
                            ssl = ssl - 300
                        End If
                    ElseIf n0 = 2 Then
                        ' xsol is how far x(1) runs ahead of ssol, in 0..360. With orb = 5, xsol =
                        ' 57 falls in [55, 60), so pair 1 is already open and ends at ssl - 60;
                        ' xsol = 70 waits for ssl - 120 + 5.
                        xsol = ssl - ssol - 360 * Int((ssl - ssol) / 360)
                        If xsol < 60 - orb Then
                            lj = 1 : n0 = 0 : ssl = ssl - 60 + orb
                        ElseIf xsol >= 60 - orb And xsol < 60 Then
                            lj = 1 : n0 = 1 : ssl = ssl - 60
                        ElseIf xsol >= 60 And xsol < 120 - orb Then
                            lj = 2 : n0 = 0 : ssl = ssl - 120 + orb
                        ElseIf xsol >= 120 - orb And xsol < 120 Then
                            lj = 2 : n0 = 1 : ssl = ssl - 120
                        ElseIf xsol >= 120 And xsol < 180 - orb Then
                            lj = 3 : n0 = 0 : ssl = ssl - 180 + orb
                        ElseIf xsol >= 180 - orb And xsol < 180 Then
                            lj = 3 : n0 = 1 : ssl = ssl - 180
                        ElseIf xsol >= 180 And xsol < 240 - orb Then
                            lj = 4 : n0 = 0 : ssl = ssl - 240 + orb
                        ElseIf xsol >= 240 - orb And xsol < 240 Then
                            lj = 4 : n0 = 1 : ssl = ssl - 240
                        ElseIf xsol >= 240 And xsol < 300 - orb Then
                            lj = 5 : n0 = 0 : ssl = ssl - 300 + orb
                        ElseIf xsol >= 300 - orb And xsol < 300 Then
                            lj = 5 : n0 = 1 : ssl = ssl - 300
                        ElseIf xsol >= 300 And xsol < 360 - orb Then
                            lj = 6 : n0 = 0 : ssl = ssl - 360 + orb
                        ElseIf xsol >= 360 - orb Then
                            ' No shift is needed here: subtracting 360 would give the same value
                            ' after the reduction below.
                            lj = 6 : n0 = 1
                        End If
                        If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                    End If
                    ' Keeps ssl in 0..360 so the difference at Dalej1 stays within one turn. For
                    ' example, 30 - 60 + 5 = -25 becomes 335.
                    ssl = ssl - 360 * Int(ssl / 360)
                ElseIf elekrok = 10 And syt = 4 Then
                    ' syt 4 uses the same scheme with five pairs at 60, 120, 240, 300 and 360,
                    ' leaving out 180; ssol comes from s(nr) after pozycje2(nr, 0).
                    v = jd - 2451545
                    pozycje2(nr, 0) : ssol = s(nr)
                    ssl = x(1) : domy("anelek")
                    If n0 = 0 Then
                        If lj = 1 Then
                            ssl = ssl - 60 + orb
                        ElseIf lj = 2 Then
                            ssl = ssl - 120 + orb
                        ElseIf lj = 3 Then
                            ssl = ssl - 240 + orb
                        ElseIf lj = 4 Then
                            ssl = ssl - 300 + orb
                        ElseIf lj = 5 Then
                            ssl = ssl - 360 + orb
                        End If
                    ElseIf n0 = 1 Then
                        If lj = 1 Then
                            ssl = ssl - 60
                        ElseIf lj = 2 Then
                            ssl = ssl - 120
                        ElseIf lj = 3 Then
                            ssl = ssl - 240
                        ElseIf lj = 4 Then
                            ssl = ssl - 300
                        End If
                    ElseIf n0 = 2 Then
                        xsol = ssl - ssol - 360 * Int((ssl - ssol) / 360)
                        If xsol < 60 - orb Then
                            lj = 1 : n0 = 0 : ssl = ssl - 60 + orb
                        ElseIf xsol >= 60 - orb And xsol < 60 Then
                            lj = 1 : n0 = 1 : ssl = ssl - 60
                        ElseIf xsol >= 60 And xsol < 120 - orb Then
                            lj = 2 : n0 = 0 : ssl = ssl - 120 + orb
                        ElseIf xsol >= 120 - orb And xsol < 120 Then
                            lj = 2 : n0 = 1 : ssl = ssl - 120
                        ElseIf xsol >= 120 And xsol < 240 - orb Then
                            lj = 3 : n0 = 0 : ssl = ssl - 240 + orb
                        ElseIf xsol >= 240 - orb And xsol < 240 Then
                            lj = 3 : n0 = 1 : ssl = ssl - 240
                        ElseIf xsol >= 240 And xsol < 300 - orb Then
                            lj = 4 : n0 = 0 : ssl = ssl - 300 + orb
                        ElseIf xsol >= 300 - orb And xsol < 300 Then
                            lj = 4 : n0 = 1 : ssl = ssl - 300
                        ElseIf xsol >= 300 And xsol < 360 - orb Then
                            lj = 5 : n0 = 0 : ssl = ssl - 360 + orb
                        ElseIf xsol >= 360 - orb Then
                            lj = 5 : n0 = 1
                        End If
                        If n0 = 1 Then lk = lk + 1 : elep(lk) = j1
                    End If
                    ssl = ssl - 360 * Int(ssl / 360)
                ElseIf elekrok = 10 And syt = 6 And nr > 0 Then
                    lk = lk
                    ' syt 6, nr > 0: ssl is x(10). The window counts as inside while ssol is no
                    ' more than 2 ahead of it, and while an entry is hunted ssl is raised by 2.
                    v = jd - 2451545
                    pozycje2(nr, 0) : ssol = s(nr)
                    ssl = x(10)
                    If n0 = 0 Then
                        ssl = ssl + 2
                    ElseIf n0 = 2 Then
                        xsol = ssol - ssl - 360 * Int((ssol - ssl) / 360)
                        ' ssol = 101 with x(10) = 100 gives xsol = 1, so the window opens inside
                        ' and j1 starts the span; 103 gives 3, and the entry is hunted.
                        If xsol > 2 Then
                            n0 = 0
                        Else
                            n0 = 1 : lk = lk + 1 : elep(lk) = j1
                        End If
                    End If
                    ssl = ssl - 360 * Int(ssl / 360)
                ElseIf (elekrok = 10 And syt = 7) Or (elekrok = 11 And syt = 3) Then
                    ' elekrok 10 syt 7 and elekrok 11 syt 3 share one band table. ssl is x(1) for
                    ' nr 0–1 and x(8) for larger nr, or x(4) for elekrok 11, with domy("anelek")
                    ' called first in the last two cases.
                    If elekrok = 10 Then
                        If nr < 2 Then
                            ssl = x(1)
                        Else
                            domy("anelek")
                            ssl = x(8)
                        End If
                    ElseIf elekrok = 11 Then
                        domy("anelek")
                        ssl = x(4)
                    End If
                    If n0 = 2 Then
                        ' Even nr picks the row by the window's eldprim, odd nr by its elcprim: nr
                        ' = 2 gives Int(1) = 1 = 2/2, while nr = 3 gives 1 against 1.5. li is the
                        ' number of bands in the row (1 or 2); it later bounds lj and sets the
                        ' size of the jump.
                        If (eldprim(nrI) = 1 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 1 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 120 Or ssl >= 150 Then
                                lj = 2 : n0 = 0 : ssol = 120
                            ElseIf ssl >= 120 And ssl < 150 Then
                                lj = 2 : n0 = 1 : ssol = 150
                            End If
                        ElseIf (eldprim(nrI) = 2 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 2 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 90 Or ssl >= 120 Then
                                lj = 2 : n0 = 0 : ssol = 90
                            ElseIf ssl >= 90 And ssl < 120 Then
                                lj = 2 : n0 = 1 : ssol = 120
                            End If
                        ElseIf (eldprim(nrI) = 3 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 3 And Int(nr / 2) <> nr / 2) Then
                            ' optPojedyncze checked keeps a single band of this row and sets li to
                            ' 1.
                            If optPojedyncze.Checked = False Then
                                li = 2
                                If ssl < 60 Or ssl >= 180 Then
                                    lj = 1 : n0 = 0 : ssol = 60
                                ElseIf ssl >= 60 And ssl < 90 Then
                                    lj = 1 : n0 = 1 : ssol = 90
                                ElseIf ssl >= 90 And ssl < 150 Then
                                    lj = 2 : n0 = 0 : ssol = 150
                                ElseIf ssl >= 150 And ssl < 180 Then
                                    lj = 2 : n0 = 1 : ssol = 180
                                End If
                            ElseIf optPojedyncze.Checked = True Then
                                li = 1
                                If ssl < 60 Or ssl >= 90 Then
                                    lj = 2 : n0 = 0 : ssol = 60
                                ElseIf ssl >= 60 And ssl < 90 Then
                                    lj = 2 : n0 = 1 : ssol = 90
                                End If
                            End If
                        ElseIf (eldprim(nrI) = 4 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 4 And Int(nr / 2) <> nr / 2) Then
                            If optPojedyncze.Checked = False Then
                                li = 2
                                If ssl < 30 Or ssl >= 210 Then
                                    lj = 1 : n0 = 0 : ssol = 30
                                ElseIf ssl >= 30 And ssl < 60 Then
                                    lj = 1 : n0 = 1 : ssol = 60
                                ElseIf ssl >= 60 And ssl < 180 Then
                                    lj = 2 : n0 = 0 : ssol = 180
                                ElseIf ssl >= 180 And ssl < 210 Then
                                    lj = 2 : n0 = 1 : ssol = 210
                                End If
                            ElseIf optPojedyncze.Checked = True Then
                                li = 1
                                If ssl < 180 Or ssl >= 210 Then
                                    lj = 2 : n0 = 0 : ssol = 180
                                ElseIf ssl >= 180 And ssl < 210 Then
                                    lj = 2 : n0 = 1 : ssol = 210
                                End If
                            End If
                        ElseIf (eldprim(nrI) = 5 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 5 And Int(nr / 2) <> nr / 2) Then
                            If optTradycyjne.Checked = False Then
                                li = 1
                                If ssl >= 30 Then
                                    lj = 2 : n0 = 0 : ssol = 360
                                ElseIf ssl < 30 Then
                                    lj = 2 : n0 = 1 : ssol = 30
                                End If
                            ElseIf optTradycyjne.Checked = True Then
                                li = 2
                                If ssl < 0 Or ssl >= 240 Then
                                    lj = 1 : n0 = 0 : ssol = 0
                                ElseIf ssl >= 0 And ssl < 30 Then
                                    lj = 1 : n0 = 1 : ssol = 30
                                ElseIf ssl >= 30 And ssl < 210 Then
                                    lj = 2 : n0 = 0 : ssol = 210
                                ElseIf ssl >= 210 And ssl < 240 Then
                                    lj = 2 : n0 = 1 : ssol = 240
                                End If
                            End If
                        ElseIf (eldprim(nrI) = 6 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 6 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 150 Or ssl >= 180 Then
                                lj = 2 : n0 = 0 : ssol = 150
                            ElseIf ssl >= 150 And ssl < 180 Then
                                lj = 2 : n0 = 1 : ssol = 180
                            End If
                        ElseIf (eldprim(nrI) = 7 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 7 And Int(nr / 2) <> nr / 2) Then
                            If optTradycyjne.Checked = True Then
                                li = 2
                                If ssl < 240 Then
                                    lj = 1 : n0 = 0 : ssol = 240
                                ElseIf ssl >= 240 And ssl < 270 Then
                                    lj = 1 : n0 = 1 : ssol = 270
                                ElseIf ssl < 330 Then
                                    lj = 2 : n0 = 0 : ssol = 330
                                ElseIf ssl >= 330 Then
                                    lj = 2 : n0 = 1 : ssol = 360
                                End If
                            ElseIf optTradycyjne.Checked = False Then
                                li = 1
                                If ssl < 240 Or ssl >= 270 Then
                                    lj = 2 : n0 = 0 : ssol = 240
                                ElseIf ssl >= 240 And ssl < 270 Then
                                    lj = 2 : n0 = 1 : ssol = 270
                                End If
                            End If
                        ElseIf (eldprim(nrI) = 8 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 8 And Int(nr / 2) <> nr / 2) Then
                            If optTradycyjne.Checked = True Then
                                li = 1
                                If ssl < 270 Or ssl >= 330 Then
                                    lj = 1 : n0 = 0 : ssol = 270
                                ElseIf ssl >= 270 And ssl < 330 Then
                                    lj = 1 : n0 = 1 : ssol = 330
                                End If
                            ElseIf optTradycyjne.Checked = False Then
                                li = 1
                                If ssl < 270 Or ssl >= 300 Then
                                    lj = 2 : n0 = 0 : ssol = 270
                                ElseIf ssl >= 270 And ssl < 300 Then
                                    lj = 2 : n0 = 1 : ssol = 300
                                End If
                            End If
                        ElseIf (eldprim(nrI) = 9 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 9 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 300 Or ssl >= 330 Then
                                lj = 2 : n0 = 0 : ssol = 300
                            ElseIf ssl >= 300 And ssl < 330 Then
                                lj = 2 : n0 = 1 : ssol = 330
                            End If
                        ElseIf (eldprim(nrI) = 10 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 10 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 330 Then
                                lj = 2 : n0 = 0 : ssol = 330
                            ElseIf ssl >= 330 Then
                                lj = 2 : n0 = 1 : ssol = 360
                            End If
                        ElseIf (eldprim(nrI) = 11 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 11 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 210 Or ssl >= 240 Then
                                lj = 2 : n0 = 0 : ssol = 210
                            ElseIf ssl >= 210 And ssl < 240 Then
                                lj = 2 : n0 = 1 : ssol = 240
                            End If
                        ElseIf (eldprim(nrI) = 12 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 12 And Int(nr / 2) <> nr / 2) Then
                            li = 1
                            If ssl < 30 Or ssl >= 60 Then
                                lj = 2 : n0 = 0 : ssol = 30
                            ElseIf ssl >= 30 And ssl < 60 Then
                                lj = 2 : n0 = 1 : ssol = 60
                            End If
                        End If
                        ' Already inside: j1 starts the span, and the jump to Dalej1 skips the
                        ' forward jump below.
                        If n0 = 1 Then lk = lk + 1 : elep(lk) = j1 : GoTo Dalej1
                        ' Outside: g moves ahead by Int(forward angle / 15) before the next pass,
                        ' as in elekrok 6.
                        xsol = ssol - ssl : xsol = xsol - 360 * Int(xsol / 360)
                        g = g + Int(xsol / 15) : GoTo odlabelowanie
                    End If
                ElseIf elekrok = 11 And syt <> 3 Then
                    ' elekrok 11 outside syt 3: ssol comes from s(7) for syt 2 or from z(1) for
                    ' syt 6, both after slonce with ipoz = 1. lj is fixed at 1, so each window has
                    ' one pair.
                    v = jd - 2451545
                    If syt = 2 Then
                        ipoz = 1 : slonce()
                        ipoz = 7 : WczytWspPlanet(ipoz)
                        ssol = s(7)
                    ElseIf syt = 6 Then
                        ipoz = 1 : slonce()
                        ssol = z(1)
                    End If
                    domy("anelek") : lj = 1
                    If n0 = 0 Then
                        If syt = 2 Then
                            ssl = x(1)
                        ElseIf syt = 6 Then
                            ssl = x(11)
                        End If
                    ElseIf n0 = 1 Then
                        If syt = 2 Then
                            ssl = x(12)
                        ElseIf syt = 6 Then
                            ssl = x(10)
                        End If
                    ElseIf n0 = 2 Then
                        xasc = ssol - x(1) - 360 * Int((ssol - x(1)) / 360)
                        pax = 0
                        For i As Byte = 1 To 12
                            pad(i) = x(i + 1 + 12 * (i = 12)) - x(i)
                            If pad(i) < 0 Then pad(i) = 360 + pad(i)
                            pax = pax + pad(i)
                            If xasc < pax Then csol = i : Exit For
                        Next
                        If xasc >= pax Then csol = 1
                        ' syt 2 is inside while ssol is in segment 12 (closing at x(12)) and
                        ' otherwise waits for x(1). syt 6 is inside in segment 10 (closing at
                        ' x(10)) and otherwise waits for x(11).
                        If syt = 2 Then
                            If csol = 12 Then
                                n0 = 1 : ssl = x(12)
                            Else
                                n0 = 0 : ssl = x(1)
                            End If
                        ElseIf syt = 6 Then
                            If csol = 10 Then
                                n0 = 1 : ssl = x(10)
                            Else
                                n0 = 0 : ssl = x(11)
                            End If
                        End If
                        If n0 = 0 Then
                            ' Before the entry, g jumps ahead by whole steps of 15 of the forward
                            ' angle, as in the other fixed-edge modes.
                            xsol = ssol - ssl : xsol = xsol - 360 * Int(xsol / 360)
                            g = g + Int(xsol / 15) : GoTo odlabelowanie
                        ElseIf n0 = 1 Then
                            lk = lk + 1 : elep(lk) = j1
                        End If
                    End If
                End If
' Common step: every path that gets here has set ssl and ssol, and f is corrected until their
' difference rsol reaches zero.
Dalej1:
                rsol = ssl - ssol
                ' Takes the shorter way round: ssl = 350 and ssol = 10 give 340, which becomes
                ' -20.
                If Math.Abs(rsol) > 180 Then rsol = rsol - 360 * Math.Sign(rsol)
                ' An overshoot (a sign change from the last pass while still more than 2 off)
                ' halves krok if krok*|rsol| exceeds 2; otherwise coarse stepping ends and unit
                ' steps take over.
                If esol = 1 And Math.Sign(rsol) <> Math.Sign(f1) And Math.Abs(rsol) > 2 Then
                    If krok * Math.Abs(rsol) > 2 Then
                        krok = krok / 2
                    Else
                        esol = 2
                    End If
                End If
                ' f1 keeps this pass's difference so the next pass can detect a sign change; it
                ' starts at 0 and is not read on the first pass, because esol is still 0 then.
                f1 = rsol
                ' Coarse phase: f moves by krok*rsol against the difference; with krok = 2 and
                ' rsol = -3, f grows by 6. It goes on until the difference is within 2.
                If esol = 0 Or (esol = 1 And Math.Abs(rsol) > 2) Then
                    esol = 1 : w = w + 1
                    ' Either |f| above 32764 or more than 32764 coarse steps stops the whole call.
                    ' The message takes a 7-character entry from planetyy at 7*ipoz - 6, so ipoz =
                    ' 5 reads characters 29–35.
                    If Math.Abs(f) > 32764 Or w > 32764 Then
                        ' ipoz 3 uses a fixed word; 4, 6 and 12 use the trimmed entry as it is;
                        ' other indices append "a".
                        If ipoz = 3 Then
                            wyraz = "Merkurego"
                        ElseIf ipoz = 4 Or ipoz = 6 Or ipoz = 12 Then
                            wyraz = Trim(Mid(planetyy, 7 * ipoz - 6, 7))
                        Else
                            wyraz = Trim(Mid(planetyy, 7 * ipoz - 6, 7)) & "a"
                        End If
                        If f > 32764 Then
                            MsgBox(" Błąd obliczeń (F) czasu wejścia / wyjścia " & wyraz & " do / z domu horoskopowego", MsgBoxStyle.Information, "Obliczanie czasu pobytu planet w domach horoskopowych")
                            Exit Sub
                        ElseIf w > 32764 Then
                            MsgBox(" Błąd obliczeń (K) czasu wejścia / wyjścia " & wyraz & " do / z domu horoskopowego", MsgBoxStyle.Information, "Obliczanie czasu pobytu planet w domach horoskopowych")
                            Exit Sub
                        End If
                        ' A negative f beyond the limit reaches this line and ends the call
                        ' without a message.
                        Exit Sub
                    End If
                    f = f - krok * rsol
                Else
                    ' On entering unit stepping, iko is fixed as the direction that reduces rsol.
                    ' f then moves one unit per pass, and r1 keeps the last difference on the old
                    ' side.
                    If esol = 1 Then esol = 2 : iko = -Math.Sign(rsol)
                    If rsol * iko < 0 Then
                        r1 = rsol : f = f + iko
                    Else
                        If rsol * iko > 0 Then
                            ' Once rsol changes sign, xsol is the linear fraction from the last
                            ' point to the zero. r1 = -0.6 at f = 10 and rsol = 0.4 at f = 11 (iko
                            ' = 1) give xsol = 0.6 and a crossing at 11 - (1 - 0.6) = 10.6. An
                            ' exact zero gives xsol = 1, the current f.
                            xsol = r1 / (r1 - rsol)
                        ElseIf rsol * iko = 0 Then
                            xsol = 1
                        End If
                        ' With liczSekundy, the crossing is folded into skd as 3600*g + 60*f plus
                        ' any leftover, then split back, with the fraction below one unit kept in
                        ' skd. g = 5 and f = 10.6 give skd = 18636, g = 5, f = 636/60 = 10.6 and
                        ' skd = 0; 636.3 would leave skd = 0.3.
                        If liczSekundy = True Then
                            skd = skd + 3600 * g + 60 * (f - iko * (1 - xsol))
                            g = Int(skd / 3600) : f = Int(skd - 3600 * g) / 60 : skd = skd - 60 * f - 3600 * g
                        Else
                            ' Otherwise whole multiples of 60 move into g and f is rounded: g = 5
                            ' and f = 70.6 give 370.6, g = 6, f = Int(10.6 + 0.5) = 11, and skd is
                            ' cleared.
                            f = 60 * g + f - iko * (1 - xsol)
                            g = Int(f / 60)
                            f = Int(f - 60 * g + 0.5) : skd = 0
                        End If
                        ' Run in this order after g, f and skd change, so that jd reflects the
                        ' crossing just found before the test against j2.
                        badf() : badg() : badd() : datajul() : gdwa() : uni()
                        ' Resets the search state so the next crossing starts again with the
                        ' coarse phase and a fresh step counter.
                        esol = 0 : krok = 2 : w = 0
                        ' A crossing inside the window is recorded. One past j2 goes to the Else
                        ' branch, which closes any open span at j2 instead.
                        If jd <= j2 Then
                            If n0 = 0 Then
                                ' In the harmony mode, even lj cycles record the entry in ele1
                                ' instead of opening a new span; odd cycles and all other modes
                                ' append a span starting at jd.
                                If elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0)) And ((lj / 2) = Int(lj / 2)) Then
                                    ele1 = jd
                                Else
                                    lk = lk + 1 : elep(lk) = jd
                                End If
                            ElseIf n0 = 1 Then
                                ' ele1..ele2 is intersected with span lk: elep 10.2, elek 10.8,
                                ' ele1 10.4 and ele2 10.9 leave 10.4–10.8. If ele1 were 10.9, the
                                ' end would come before the start and the span is dropped.
                                If elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0)) And ((lj / 2) = Int(lj / 2)) Then
                                    ele2 = jd
                                    If ele1 > elep(lk) Then elep(lk) = ele1
                                    If ele2 < elek(lk) Then elek(lk) = ele2
                                    If elek(lk) < elep(lk) Then lk = lk - 1
                                    ele1 = 0 : ele2 = 0
                                ElseIf elekrok = 10 And syt = 4 Then
                                    elek(lk) = jd
                                    badajDomki()
                                ElseIf elekrok = 10 And syt = 6 And nr > 0 Then
                                    elek(lk) = jd
                                    badajDomki()
                                ElseIf elekrok = 6 Then
                                    elek(lk) = jd
                                    If elep(lk) < j1 Then
                                        If elek(lk) < j1 Then
                                            lk = lk - 1
                                        Else
                                            elep(lk) = j1
                                        End If
                                    End If
                                Else
                                    ' Other modes simply close the span; lek counts those closed
                                    ' in elekrok 2, syt 2.
                                    elek(lk) = jd : If elekrok = 2 And syt = 2 Then lek = lek + 1
                                End If
                                ' Upper bound of lj, built with True = -1: 4 by default; 2 for
                                ' elekrok 2 syt 2, elekrok 7 syt 2 and elekrok 10 with syt 1 nr 0
                                ' or syt 7; 6 for elekrok 10 syt 1 nr > 0; 1 for elekrok 6; 2*li
                                ' in the harmony mode; 5 for elekrok 10 syt 4. Past the bound, lj
                                ' wraps to 1.
                                If lj < 4 + 2 * ((elekrok = 2 And syt = 2) Or (elekrok = 7 And syt = 2) Or (elekrok = 10 And (syt = 1 And nr = 0 Or syt = 7))) - 2 * (elekrok = 10 And syt = 1 And nr > 0) + 3 * (elekrok = 6) + (4 - 2 * li) * ((elekrok = 10) And ((syt = 3) Or (syt = 5) Or ((syt = 6) And (nr = 0)))) - (elekrok = 10 And syt = 4) Then
                                    lj = lj + 1
                                Else
                                    lj = 1
                                End If
                                ' After a span closes, g jumps ahead before the next entry is
                                ' hunted. In elekrok 2 syt 2 it moves by 12 when lj has become 2
                                ' for nr 1 or 2, or 1 for other nr. It moves by 20 in elekrok 6,
                                ' elekrok 10 syt 6 nr > 0 and elekrok 11 outside syt 3, and by 6
                                ' in elekrok 7 syt 2.
                                If elekrok = 2 And syt = 2 And n0 = 1 And lj = (1 - (nr = 1 Or nr = 2)) Then
                                    g = g + 12
                                ElseIf elekrok = 6 Or (elekrok = 10 And syt = 6 And nr > 0) Or (elekrok = 11 And syt <> 3) Then
                                    g = g + 20
                                ElseIf elekrok = 7 And syt = 2 Then
                                    g = g + 6
                                ElseIf elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0)) Then
                                    If lj = 1 Then
                                        If Math.Abs(j2 - j1) >= 0.97 Then
                                            j1 = j1 + 23 / 24
                                        Else
                                            Exit Do
                                        End If
                                    End If
                                    jd = j1 : If unic = 1 Then dete()
                                    datakal(5) : n0 = 2 : GoTo odlabelowanie
                                End If
                            End If
                            ' Switches between hunting an entry (0) and an exit (1).
                            n0 = 1 - n0
                            ' Modes with fixed edges set the next target here from the same values
                            ' used on the first pass: the exit edge after an entry, or the next
                            ' entry edge after an exit, indexed by the updated lj.
                            If elekrok = 6 Then
                                If n0 = 0 Then
                                    If nr = 0 And k2 = 1 Then
                                        ssol = 360
                                    ElseIf nr = 1 And k2 = 1 Then
                                        ssol = 150
                                    ElseIf nr = 2 And k2 = 1 Then
                                        ssol = 240
                                    ElseIf nr = 3 And k2 = 1 Then
                                        ssol = 270
                                    ElseIf (nr = 4 And k2 = 1) Or (nr = 3 And k2 = 2) Then
                                        ssol = 300
                                    ElseIf (nr = 5 And k2 = 1) Or (nr = 2 And k2 = 2) Then
                                        ssol = 330
                                    ElseIf (nr = 6 And k2 = 1) Or (nr = 0 And k2 = 2) Then
                                        ssol = 210
                                    ElseIf nr = 7 And k2 = 1 Then
                                        ssol = 30
                                    End If
                                ElseIf n0 = 1 Then
                                    If nr = 0 And k2 = 1 Then
                                        ssol = 30
                                    ElseIf nr = 1 And k2 = 1 Then
                                        ssol = 180
                                    ElseIf nr = 2 And k2 = 1 Then
                                        ssol = 270
                                    ElseIf nr = 3 And k2 = 1 Then
                                        ssol = 300
                                    ElseIf (nr = 4 And k2 = 1) Or (nr = 3 And k2 = 2) Then
                                        ssol = 330
                                    ElseIf (nr = 5 And k2 = 1) Or (nr = 2 And k2 = 2) Then
                                        ssol = 360
                                    ElseIf (nr = 6 And k2 = 1) Or (nr = 0 And k2 = 2) Then
                                        ssol = 240
                                    ElseIf nr = 7 And k2 = 1 Then
                                        ssol = 60
                                    End If
                                End If
                            ElseIf elekrok = 7 Then
                                ' The values repeat the elekrok 7 bands above, so entry and exit
                                ' for each lj and syt pair up exactly as in the first-pass
                                ' classification.
                                If syt = 1 Then
                                    If n0 = 0 Then
                                        If lj = 1 Then
                                            ssol = 30
                                        ElseIf lj = 2 Then
                                            ssol = 90
                                        ElseIf lj = 3 Then
                                            ssol = 180
                                        ElseIf lj = 4 Then
                                            ssol = 270
                                        End If
                                    ElseIf n0 = 1 Then
                                        If lj = 1 Then
                                            ssol = 60
                                        ElseIf lj = 2 Then
                                            ssol = 150
                                        ElseIf lj = 3 Then
                                            ssol = 240
                                        ElseIf lj = 4 Then
                                            ssol = 330
                                        End If
                                    End If
                                ElseIf syt = 2 Then
                                    If n0 = 0 Then
                                        If lj = 1 Then
                                            ssol = 360
                                        ElseIf lj = 2 Then
                                            ssol = 210
                                        End If
                                    ElseIf n0 = 1 Then
                                        If lj = 1 Then
                                            ssol = 30
                                        ElseIf lj = 2 Then
                                            ssol = 240
                                        End If
                                    End If
                                ElseIf (syt = 3 Or syt = 4) And optKupno.Checked Or syt = 5 Then
                                    If n0 = 0 Then
                                        If lj = 1 Then
                                            ssol = 30
                                        ElseIf lj = 2 Then
                                            ssol = 120
                                        ElseIf lj = 3 Then
                                            ssol = 210
                                        ElseIf lj = 4 Then
                                            ssol = 300
                                        End If
                                    ElseIf n0 = 1 Then
                                        If lj = 1 Then
                                            ssol = 60
                                        ElseIf lj = 2 Then
                                            ssol = 150
                                        ElseIf lj = 3 Then
                                            ssol = 240
                                        ElseIf lj = 4 Then
                                            ssol = 330
                                        End If
                                    End If
                                ElseIf (syt = 3 Or syt = 4) And optKupno.Checked = False Then
                                    If n0 = 0 Then
                                        If lj = 1 Then
                                            ssol = 330
                                        ElseIf lj = 2 Then
                                            ssol = 60
                                        ElseIf lj = 3 Then
                                            ssol = 150
                                        ElseIf lj = 4 Then
                                            ssol = 240
                                        End If
                                    ElseIf n0 = 1 Then
                                        If lj = 1 Then
                                            ssol = 30
                                        ElseIf lj = 2 Then
                                            ssol = 120
                                        ElseIf lj = 3 Then
                                            ssol = 210
                                        ElseIf lj = 4 Then
                                            ssol = 300
                                        End If
                                    End If
                                End If
                            ElseIf (elekrok = 10) And syt = 1 And nr = 0 Then
                                ' Same edges as the elekrok 10 syt 1 nr 0 classification, selected
                                ' by the window's elcprim, its eldprim for value 8, and
                                ' optTradycyjne.
                                If n0 = 0 Then
                                    If elcprim(nrI) = 5 Then
                                        If optTradycyjne.Checked = False Then
                                            If lj = 1 Then
                                                ssol = 360
                                            ElseIf lj = 2 Then
                                                ssol = 180
                                            End If
                                        Else
                                            If lj = 1 Then
                                                ssol = 240
                                            ElseIf lj = 2 Then
                                                ssol = 30
                                            ElseIf lj = 3 Then
                                                ssol = 180
                                            End If
                                        End If
                                    ElseIf elcprim(nrI) = 7 Then
                                        If optTradycyjne.Checked = False Then
                                            If lj = 1 Then
                                                ssol = 60
                                            ElseIf lj = 2 Then
                                                ssol = 240
                                            End If
                                        Else
                                            If lj = 1 Then
                                                ssol = 60
                                            ElseIf lj = 2 Then
                                                ssol = 150
                                            ElseIf lj = 3 Then
                                                ssol = 240
                                            ElseIf lj = 4 Then
                                                ssol = 330
                                            End If
                                        End If
                                    ElseIf elcprim(nrI) = 8 Then
                                        If eldprim(nrI) = 1 And optTradycyjne.Checked = True Then
                                            If lj = 1 Then
                                                ssol = 120
                                            ElseIf lj = 2 Then
                                                ssol = 300
                                            End If
                                        ElseIf eldprim(nrI) = 2 Then
                                            If lj = 1 Then
                                                ssol = 90
                                            ElseIf lj = 2 Then
                                                ssol = 270
                                            End If
                                        End If
                                    ElseIf elcprim(nrI) = 9 Then
                                        If lj = 1 Then
                                            ssol = 120
                                        ElseIf lj = 2 Then
                                            ssol = 300
                                        End If
                                    ElseIf elcprim(nrI) = 10 Then
                                        If lj = 1 Then
                                            ssol = 150
                                        ElseIf lj = 2 Then
                                            ssol = 330
                                        End If
                                    ElseIf elcprim(nrI) = 11 Or elcprim(nrI) = 12 Then
                                        If lj = 1 Then
                                            ssol = 30
                                        ElseIf lj = 2 Then
                                            ssol = 210
                                        End If
                                    End If
                                ElseIf n0 = 1 Then
                                    If elcprim(nrI) = 5 Then
                                        If lj = 1 Then
                                            ssol = 30
                                        ElseIf lj = 2 Then
                                            ssol = 210
                                        End If
                                    ElseIf elcprim(nrI) = 7 Then
                                        If lj = 1 Then
                                            ssol = 90
                                        ElseIf lj = 2 Then
                                            ssol = 270
                                        End If
                                    ElseIf elcprim(nrI) = 8 Then
                                        If eldprim(nrI) = 1 And optTradycyjne.Checked = True Then
                                            If lj = 1 Then
                                                ssol = 150
                                            ElseIf lj = 2 Then
                                                ssol = 330
                                            End If
                                        ElseIf eldprim(nrI) = 2 Then
                                            If lj = 1 Then
                                                ssol = 120
                                            ElseIf lj = 2 Then
                                                ssol = 300
                                            End If
                                        End If
                                    ElseIf elcprim(nrI) = 9 Then
                                        If lj = 1 Then
                                            ssol = 150
                                        ElseIf lj = 2 Then
                                            ssol = 330
                                        End If
                                    ElseIf elcprim(nrI) = 10 Then
                                        If lj = 1 Then
                                            ssol = 180
                                        ElseIf lj = 2 Then
                                            ssol = 360
                                        End If
                                    ElseIf elcprim(nrI) = 11 Or elcprim(nrI) = 12 Then
                                        If lj = 1 Then
                                            ssol = 60
                                        ElseIf lj = 2 Then
                                            ssol = 240
                                        End If
                                    End If
                                End If
                            ElseIf (elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0))) Then
                                ' HarmoniaWładców2 decides the next target. jest = 1, or any n0
                                ' other than 2, continues the search; n0 = 2 ends the window, and
                                ' a span left open (started but with no end) is removed.
                                HarmoniaWładców2()
                                If jest = 1 Then GoTo odlabelowanie
                                If n0 <> 2 Then GoTo odlabelowanie
                                If elep(lk) > 0 And elek(lk) = 0 Then lk = lk - 1
                                Exit Do
                            ElseIf (elekrok = 10 And syt = 7) Or (elekrok = 11 And syt = 3) Then
                                ' Rows are chosen by nr parity, as on the first pass. Single-band
                                ' rows set lj back to 2, so the next edges always come from that
                                ' band.
                                If (eldprim(nrI) = 1 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 1 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 120
                                    ElseIf n0 = 1 Then
                                        ssol = 150
                                    End If
                                    lj = 2
                                ElseIf (eldprim(nrI) = 2 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 2 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 90
                                    ElseIf n0 = 1 Then
                                        ssol = 120
                                    End If
                                    lj = 2
                                ElseIf (eldprim(nrI) = 3 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 3 And Int(nr / 2) <> nr / 2) Then
                                    If optPojedyncze.Checked = False Then
                                        If n0 = 0 Then
                                            If lj = 1 Then
                                                ssol = 60
                                            ElseIf lj = 2 Then
                                                ssol = 150
                                            End If
                                        ElseIf n0 = 1 Then
                                            If lj = 1 Then
                                                ssol = 90
                                            ElseIf lj = 2 Then
                                                ssol = 180
                                            End If
                                        End If
                                    ElseIf optPojedyncze.Checked = True Then
                                        If n0 = 0 Then
                                            ssol = 60
                                        ElseIf n0 = 1 Then
                                            ssol = 90
                                        End If
                                        lj = 2
                                    End If
                                ElseIf (eldprim(nrI) = 4 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 4 And Int(nr / 2) <> nr / 2) Then
                                    If optPojedyncze.Checked = False Then
                                        If n0 = 0 Then
                                            If lj = 1 Then
                                                ssol = 30
                                            ElseIf lj = 2 Then
                                                ssol = 180
                                            End If
                                        ElseIf n0 = 1 Then
                                            If lj = 1 Then
                                                ssol = 60
                                            ElseIf lj = 2 Then
                                                ssol = 210
                                            End If
                                        End If
                                    ElseIf optPojedyncze.Checked = True Then
                                        If n0 = 0 Then
                                            ssol = 180
                                        ElseIf n0 = 1 Then
                                            ssol = 210
                                        End If
                                        lj = 2
                                    End If
                                ElseIf (eldprim(nrI) = 5 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 5 And Int(nr / 2) <> nr / 2) Then
                                    If optTradycyjne.Checked = True Then
                                        If n0 = 0 Then
                                            If lj = 1 Then
                                                ssol = 360
                                            ElseIf lj = 2 Then
                                                ssol = 210
                                            End If
                                        ElseIf n0 = 1 Then
                                            If lj = 1 Then
                                                ssol = 30
                                            ElseIf lj = 2 Then
                                                ssol = 240
                                            End If
                                        End If
                                    ElseIf optTradycyjne.Checked = False Then
                                        If n0 = 0 Then
                                            ssol = 360
                                        ElseIf n0 = 1 Then
                                            ssol = 30
                                        End If
                                        lj = 2
                                    End If
                                ElseIf (eldprim(nrI) = 6 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 6 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 150
                                    ElseIf n0 = 1 Then
                                        ssol = 180
                                    End If
                                    lj = 2
                                ElseIf (eldprim(nrI) = 7 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 7 And Int(nr / 2) <> nr / 2) Then
                                    If optTradycyjne.Checked = True Then
                                        If n0 = 0 Then
                                            If lj = 1 Then
                                                ssol = 240
                                            ElseIf lj = 2 Then
                                                ssol = 330
                                            End If
                                        ElseIf n0 = 1 Then
                                            If lj = 1 Then
                                                ssol = 270
                                            ElseIf lj = 2 Then
                                                ssol = 360
                                            End If
                                        End If
                                    ElseIf optTradycyjne.Checked = False Then
                                        If n0 = 0 Then
                                            ssol = 240
                                        ElseIf n0 = 1 Then
                                            ssol = 270
                                        End If
                                        lj = 2
                                    End If
                                ElseIf (eldprim(nrI) = 8 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 8 And Int(nr / 2) <> nr / 2) Then
                                    If optTradycyjne.Checked = True Then
                                        If n0 = 0 Then
                                            ssol = 270
                                        ElseIf n0 = 1 Then
                                            ssol = 330
                                        End If
                                    ElseIf optTradycyjne.Checked = False Then
                                        If n0 = 0 Then
                                            ssol = 270
                                        ElseIf n0 = 1 Then
                                            ssol = 300
                                        End If
                                        lj = 2
                                    End If
                                ElseIf (eldprim(nrI) = 9 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 9 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 300
                                    ElseIf n0 = 1 Then
                                        ssol = 330
                                    End If
                                    lj = 2
                                ElseIf (eldprim(nrI) = 10 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 10 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 330
                                    ElseIf n0 = 1 Then
                                        ssol = 360
                                    End If
                                    lj = 2
                                ElseIf (eldprim(nrI) = 11 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 11 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 210
                                    ElseIf n0 = 1 Then
                                        ssol = 240
                                    End If
                                    lj = 2
                                ElseIf (eldprim(nrI) = 12 And Int(nr / 2) = nr / 2) Or (elcprim(nrI) = 12 And Int(nr / 2) <> nr / 2) Then
                                    If n0 = 0 Then
                                        ssol = 30
                                    ElseIf n0 = 1 Then
                                        ssol = 60
                                    End If
                                    lj = 2
                                End If
                                ' Before hunting the next entry, g jumps ahead by 20 for
                                ' single-band rows. With two bands it moves by 4 - 6*(-1) = 10
                                ' when lj has wrapped to 1, otherwise by 4.
                                If n0 = 0 Then
                                    If li = 1 Then g = g + 20 Else g = g + 4 - 6 * (lj = 1)
                                    GoTo odlabelowanie
                                End If
                            End If
                        Else
                            ' The crossing lies past j2, so an open span is closed at j2 instead;
                            ' in the plain modes jd is also set to j2.
                            If n0 = 1 Then
                                ' Harmony mode clamps with ele2 = j2 and drops the span if either
                                ' bound is unset or the result is empty.
                                If elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0)) And ((lj / 2) = Int(lj / 2)) Then
                                    ele2 = j2
                                    If ele1 > elep(lk) Then elep(lk) = ele1
                                    If ele2 < elek(lk) Then elek(lk) = ele2
                                    If elep(lk) = 0 Or elek(lk) = 0 Or elek(lk) < elep(lk) Then
                                        lk = lk - 1 : ele1 = 0 : ele2 = 0
                                    End If
                                    jd = j2
                                ElseIf elekrok = 10 And syt = 4 Then
                                    elek(lk) = j2
                                    badajDomki()
                                ElseIf elekrok = 10 And syt = 6 And nr > 0 Then
                                    elek(lk) = j2
                                    badajDomki()
                                ElseIf elekrok = 6 Then
                                    ' elekrok 6 closes at j2 and also clips the start to j1.
                                    elek(lk) = j2
                                    If elep(lk) < j1 Then elep(lk) = j1
                                Else
                                    elek(lk) = j2 : jd = j2
                                    If elekrok = 2 And syt = 2 Then lek = lek + 1
                                End If
                            End If
                            ' Harmony mode steps lj through 1..2*li. An odd lj whose entry fell
                            ' past j2 skips its pair (lj + 2, or back to 1 from the last pair),
                            ' and an even lj whose exit fell past j2 drops span lk first. With li
                            ' = 2, a missed entry takes lj from 1 to 3, then back to 1.
                            If elekrok = 10 And (syt = 3 Or syt = 5 Or (syt = 6 And nr = 0)) Then
                                If (lj / 2 = Int(lj / 2)) And jd > j2 Then lk = lk - 1
                                If lj < (2 * li) Then
                                    If ((lj / 2) <> Int(lj / 2)) And jd > j2 Then
                                        If lj = (2 * li) - 1 Then
                                            lj = 1
                                        Else
                                            lj = lj + 2
                                        End If
                                    Else
                                        lj = lj + 1
                                    End If
                                Else
                                    lj = 1
                                End If
                                ' As after a recorded exit, each full cycle moves j1 forward by
                                ' 23/24 until less than 0.97 of the window remains.
                                If lj = 1 Then
                                    If Math.Abs(j2 - j1) >= 0.97 Then
                                        j1 = j1 + 23 / 24
                                    Else
                                        Exit Do
                                    End If
                                End If
                                ele1 = 0 : ele2 = 0
                                jd = j1 : If unic = 1 Then dete()
                                datakal(5) : n0 = 2
                                GoTo odlabelowanie
                            Else
                                ' Other modes finish the window here, since a crossing past j2
                                ' leaves nothing more to search in it.
                                Exit Do
                            End If
                        End If
                    End If
                End If
odlabelowanie:
            Loop
            ' The next window starts with classification again.
            n0 = 2
        Next
koniec560:
        ' These mode and nr combinations return without copying, leaving the spans in elep/elek
        ' and their count in lk for the caller; elekrok 6 and elekrok 2 syt 2 always return here.
        If (elekrok = 2 And syt = 2) Or elekrok = 6 Or (elekrok = 10 And ((syt = 1 And nr < 2) Or (syt = 4 And nr < 10) Or (syt = 6 And nr > 0 And nr < 10) Or (syt = 7 And nr < 3))) Or (elekrok = 11 And syt = 3 And nr = 0) Then Exit Sub
        ' Otherwise the new spans replace elc/eld, the list read by the modes that do not use
        ' ela/elb, so the next step searches only inside them.
        For i As Int16 = 1 To lk
            elc(i) = elep(i) : eld(i) = elek(i)
        Next
        ' ele becomes the new window count used for kj; if no span was found it is 0, and a
        ' following call walks no windows.
        ele = lk
        Exit Sub
err_badaniekatow:
        ' Reached from any runtime error. The message asks for a shorter time range, more
        ' preceding analysis steps or a change of rulership; no spans are copied back.
        MsgBox("Przepełniona tablica pośrednia, zmniejsz zakres czasowy, dodaj poprzedzające elementy analizy lub zmień władztwo, jeśli jest ono aktywne", MsgBoxStyle.Exclamation, "Badanie siły władców ASC/DSC")
    End Sub


End Class
