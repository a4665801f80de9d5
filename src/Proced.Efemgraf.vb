' Plots one series of angles (0 to 360 degrees) as a polyline over successive steps and marks
' where it crosses aspect angles and other points. efemgraf is called for series j with igraf
' counting up from 0. Step 0 plots the start point and resets the shared label state. Each later
' step draws the segment from t(j, igraf-1) to t(j, igraf), splitting it where it wraps past
' 0/360, and then scans for crossings. X is stm*(ha1 + ha2*step) and Y is stn*(420 - degrees), so
' 0 degrees sits at 420 and 360 at 60. efemgraf1 places the series letter through the gf row table
' when a wrap point lies far enough from the last one.
Partial Module Proced
    Sub efemgraf(ByVal j As Short, ByVal igraf As Short, ByVal graph As Graphics)
        ' q is the current upward stacking level for crossing labels, and h is the text column of
        ' the last label. Both are Static, so they persist between calls, are shared by every
        ' series j and are reset only at igraf = 0.
        Static q As Integer
        Static h As Single
        Dim n As Double
        Dim ka As Short
        Dim kp As Byte
        Dim kb As Integer
        Dim p As Double
        Dim kat As Double
        barwa0(j)
        Dim rk As Integer
        If igraf > 0 Then
            ' A jump of more than 60 degrees between steps is treated as a wrap through 0/360, not
            ' as a real move across the chart.
            If Math.Abs(t(j, igraf) - t(j, igraf - 1)) > 60.0# And (easp = 0 Or jas > 0) Then
                ' p is the fraction of the step at which the wrap happens. For example, prev = 350
                ' and cur = 10 gives p = 10/(10+10) = 0.5. The Else case mirrors this: prev = 10
                ' and cur = 350 gives p = 10/(10+10) = 0.5.
                If t(j, igraf) < 60 Then
                    p = 360.0# - t(j, igraf - 1)
                    p = p / (p + t(j, igraf))
                Else
                    p = t(j, igraf - 1)
                    p = p / (p + 360.0# - t(j, igraf))
                End If
                If jas > 0 Then hgruba(2)
                ' VB turns True into -1 in arithmetic. So 420 + 360*(cur<60) gives 60 (the top
                ' edge) when wrapping upward and 420 otherwise, and the next line starts from the
                ' opposite edge.
                hline(stm * (ha1 + ha2 * (igraf - 1)), stn * (420 - t(j, igraf - 1)), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 + 360 * (t(j, igraf) < 60)), graph)
                hline(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (60 - 360 * (t(j, igraf) < 60)), stm * (ha1 + ha2 * igraf), stn * (420 - t(j, igraf)), graph)
                hgruba(1)
                ' ok is the text column of the wrap point. A letter is placed only when it lies
                ' more than 8 columns from a(j), the column of this series' last letter. For
                ' example, a(j) = 20 and ok = 25 gives no letter.
                ok = Int(stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.5)
                z1g = 0
                If Math.Abs(a(j) - ok) > 8 Then efemgraf1(j, graph)
            Else
                ' When easp is 2, the segment is drawn as two lines that meet at the bottom edge
                ' when cur < 180 (easp is briefly 3) or at the top edge otherwise. easp is then
                ' set to 1, so this shape is drawn once.
                If easp = 2 Then
                    If t(j, igraf) < 180 Then
                        p = t(j, igraf - 1) / (t(j, igraf - 1) + t(j, igraf))
                        easp = 3
                    Else
                        ' Top-edge case: the meeting point is where both values reach 360. For
                        ' example, prev = 350 and cur = 340 gives p = 10/(10+20) = 1/3.
                        p = (360.0# - t(j, igraf - 1)) / (720.0# - t(j, igraf - 1) - t(j, igraf))
                        ok = Int(stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.5)
                        z1g = 0
                        If a(j) = 0 Then efemgraf1(j, graph)
                    End If
                    If jas > 0 Then hgruba(2)
                    hline(stm * (ha1 + ha2 * (igraf - 1)), stn * (420 - t(j, igraf - 1)), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (60 - 360 * (easp = 3)), graph)
                    hline(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (60 - 360 * (easp = 3)), stm * (ha1 + ha2 * igraf), stn * (420 - t(j, igraf)), graph)
                    hgruba(1)
                    easp = 1
                Else
                    erys = 0
                    If jas > 0 Then hgruba(2)
                    If t(j, igraf) > 360.0# Then System.Diagnostics.Debugger.Break()
                    hline(stm * (ha1 + ha2 * (igraf - 1)), stn * (420 - t(j, igraf - 1)), stm * (ha1 + ha2 * igraf), stn * (420 - t(j, igraf)), graph)
                    hgruba(1)
                End If
            End If
            ' Copying the current value into slot igraf-1 makes the crossing scans below compare
            ' against equal bounds, so they find crossings only when this copy was skipped.
            If Left(horoskop, 11) = "okresharmon" And jas = 1 Then
                t(j, igraf - 1) = t(j, igraf)
                tt(j, igraf - 1) = tt(j, igraf)
            ElseIf Left(horoskop, 11) <> "okresharmon" Then
                If Not linieAspPla Then
                    t(j, igraf - 1) = t(j, igraf)
                    tt(j, igraf - 1) = tt(j, igraf)
                End If
            End If
        Else
            ' The first step only plots a point and clears a(j), h and q, so labels from an
            ' earlier graph do not affect spacing.
            hpset(60# * stm, stn * (420 - t(j, igraf)), graph)
            a(j) = 0
            h = 0
            q = 0
        End If
        ' Aspect crossings are scanned only after the first step and only for jas 1 or 3, or for
        ' jas 4 with odkryj "midpunkty".
        If (igraf > 0) And ((jas = 1) Or (jas = 3) Or ((jas = 4) And (odkryj = "midpunkty"))) Then
            ' The upper bound is 17 normally and 17 + 136 = 153 in "okresharmon" mode, because the
            ' Boolean counts as -1.
            For ka = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon")
                If Left(horoskop, 11) <> "okresharmon" Then
                    n = sa(ka)
                Else
                    n = mdpa(ka) * har
                End If
                ' Values of 1000 or more act as a skip marker.
                If n < 1000 Then
                    For kb = 0 To 11
                        ' Each kb is an offset of 30*kb degrees. ew "n" drops kb 1, 5, 7 and 11,
                        ' and "okresharmon" keeps only kb 0 and 6.
                        If Not (((ew = "n") And ((kb = 1) Or (kb = 5) Or (kb = 7) Or (kb = 11))) Or ((Left(horoskop, 11) = "okresharmon") And ((kb <> 0) And Not (kb = 6)))) Then
                            If Left(horoskop, 11) <> "okresharmon" Then
                                kat = sa(ka) - 30 * kb
                                ' Normalises to [0, 360). For example, n = 100 and kb = 4 gives
                                ' -20, and -20 - 360*Int(-20/360) = -20 + 360 = 340.
                                kat = kat - 360.0# * Int(kat / 360.0#)
                            Else
                                kat = mdpa(ka) * har - 30 * kb
                                kat = kat - 360.0# * Int(kat / 360.0#)
                            End If
                            ' Folds kb into the separation rk from 0 to 6, so kb 8 and kb 4 both
                            ' give rk 4. rk selects the letter in kk and the colour.
                            If kb > 6 Then
                                rk = 12 - kb
                            Else
                                rk = kb
                            End If
                            k3 = 3
                            ' The rising segment crosses kat when kat lies in (prev, cur]. p
                            ' interpolates linearly; for example, prev = 100, cur = 110 and kat =
                            ' 104 gives p = 0.4. Steps of 180 degrees or more are ignored.
                            If kat > t(j, igraf - 1) And kat <= t(j, igraf) And Math.Abs(t(j, igraf) - t(j, igraf - 1)) < 180 Then
                                p = (kat - t(j, igraf - 1)) / (t(j, igraf) - t(j, igraf - 1))
                                ' The dashed drop line to the baseline is drawn for "okresharmon",
                                ' or for cykl 6, or for cykl 5 without pewu(2), or for cykl 4 with
                                ' pw = 1 and all of pewu(1) to pewu(6) false.
                                If Left(horoskop, 11) = "okresharmon" Or ((Left(horoskop, 11) <> "okresharmon") And ((cykl = 6) Or ((cykl = 5) And (Not pewu(2))) Or ((cykl = 4) And (pw = 1) And (Not pewu(1)) And (Not pewu(2)) And (Not pewu(3)) And (Not pewu(4)) And (Not pewu(5)) And (Not pewu(6))))) Then
                                    ' Pen 14 is used for conjunctions (rk = 0) and in
                                    ' "okresharmon" mode, and pen 16 otherwise.
                                    kredka(16 + 2 * ((rk = 0) Or (Left(horoskop, 11) = "okresharmon")))
                                    ' The drop starts from the lower of kat and n, so it lies
                                    ' below both marked points.
                                    If (kat < n) Or ((Left(horoskop, 11) = "okresharmon") And (rk = 6)) Then
                                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * 420, graph)
                                    Else
                                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * 420, graph)
                                    End If
                                    If (Left(horoskop, 11) = "okresharmon") And (jas = 4) Then h1 = h1 + 1
                                End If
                                ' In normal mode the ink is 1 + rk. In "okresharmon" mode it is
                                ' always 1.
                                barwa1(1 - rk * (Left(horoskop, 11) <> "okresharmon"))
                                If (Left(horoskop, 11) <> "okresharmon") Or (rk = 0) Then okrag(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), 1.5, atrament, graph)
                                okrag(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), 1.5, atrament, graph)
                                If Left(horoskop, 11) <> "okresharmon" Then
                                    ' k3 is set to 7 only before the dashed connector for rk 3, 5
                                    ' and 6. It is reset to 3 for every kb.
                                    If (rk = 3) Or (rk > 4) Then
                                        k3 = 7
                                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), graph)
                                    Else
                                        hline(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), graph)
                                    End If
                                End If
                                ' The label row is 102.5. When this column is less than 1 from h,
                                ' the row moves up by 1.75*(q+1), so nearby labels stack.
                                hlocate(102.5 + 1.75 * (q + 1) * (stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1), stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75)
                                If Left(horoskop, 11) <> "okresharmon" Then
                                    barwa1(1 + rk)
                                    hprint(Mid(kk, 1 + rk, 1), graph)
                                End If
                                ' q cycles the stack height. With cw not "1", levels q = 0..3 give
                                ' rows 100.75, 99, 97.25 and 95.5, then q becomes -1 and the next
                                ' close label returns to row 102.5. With cw "1", q wraps after 2.
                                ' A label further away resets q to 0.
                                If stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1 Then q = q + 1 + (5 + (cw = "1")) * (q = 3 + (cw = "1")) Else q = 0
                                h = stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75
                            ElseIf (kat < t(j, igraf - 1)) And (kat >= t(j, igraf)) And (Math.Abs(t(j, igraf) - t(j, igraf - 1)) < 180) Then
                                p = (t(j, igraf - 1) - kat) / (t(j, igraf - 1) - t(j, igraf))
                                If Left(horoskop, 11) = "okresharmon" Or ((Left(horoskop, 11) <> "okresharmon") And ((cykl = 6) Or ((cykl = 5) And (Not pewu(2))) Or ((cykl = 4) And (pw = 1) And (Not pewu(1)) And (Not pewu(2)) And (Not pewu(3)) And (Not pewu(4)) And (Not pewu(5)) And (Not pewu(6))))) Then
                                    kredka(16 + 2 * ((rk = 0) Or (Left(horoskop, 11) = "okresharmon")))
                                    If (kat < n) Or ((Left(horoskop, 11) = "okresharmon") And (rk = 6)) Then
                                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * 420, graph)
                                    Else
                                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * 420, graph)
                                    End If
                                    If (Left(horoskop, 11) = "okresharmon") And (jas = 4) Then h1 = h1 + 1
                                End If
                                barwa1(1 - rk * (Left(horoskop, 11) <> "okresharmon"))
                                If (Left(horoskop, 11) <> "okresharmon") Or (rk = 0) Then okrag(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), 1.5, atrament, graph)
                                okrag(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), 1.5, atrament, graph)
                                If Left(horoskop, 11) <> "okresharmon" Then
                                    If (rk = 3) Or (rk > 4) Then
                                        k3 = 7
                                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), graph)
                                    Else
                                        hline(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - kat), graph)
                                    End If
                                End If
                                hlocate(102.5 + 1.75 * (q + 1) * (stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1), stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75)
                                If Left(horoskop, 11) <> "okresharmon" Then
                                    hprint(Mid(kk, 1 + rk, 1), graph)
                                    kredka(16)
                                End If
                                If stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1 Then q = q + 1 + (5 + (cw = "1")) * (q = 3 + (cw = "1")) Else q = 0
                                h = stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' Planet crossings: in normal mode for jas above 1, or for jas 4 with odkryj "planety".
        ' And binds tighter than Or here.
        If (igraf > 0) And ((jas > 1) And (Left(horoskop, 11) <> "okresharmon") Or ((jas = 4) And (odkryj = "planety"))) Then
            k3 = 3 : rk = 0
            barwa1(rk + 1)
            ' Runs 12 times, or 17 in "okresharmon" mode with "planety".
            For kp = 1 To 12 - 5 * ((Left(horoskop, 11) = "okresharmon") And (odkryj = "planety"))
                If Left(horoskop, 11) <> "okresharmon" Then
                    n = xa(kp)
                ElseIf (odkryj = "planety") And (sa(kp) < 1000) Then
                    n = sa(kp) * har
                Else
                    n = 0
                End If
                If (n > t(j, igraf - 1)) And (n <= t(j, igraf)) And (Math.Abs(t(j, igraf) - t(j, igraf - 1)) < 180) Then
                    p = (n - t(j, igraf - 1)) / (t(j, igraf) - t(j, igraf - 1))
                    okrag(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), 1.5, atrament, graph)
                    ' Same drop-line rule as the aspects, plus any cykl above 3 when jas = 2.
                    If ((Left(horoskop, 11) <> "okresharmon") And ((cykl = 6) Or ((cykl = 5) And (Not (pewu(2)))) Or ((cykl = 4) And (pw = 1) And (Not (pewu(1))) And (Not (pewu(2))) And (Not (pewu(3))) And (Not (pewu(4))) And (Not (pewu(5))) And (Not (pewu(6)))) Or ((cykl > 3) And (jas = 2)))) Or (Left(horoskop, 11) = "okresharmon") Then
                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * 420, graph)
                        If Left(horoskop, 11) = "okresharmon" Then h1 = h1 + 1
                    End If
                    If Left(horoskop, 11) <> "okresharmon" Then
                        hlocate(102.5 + 1.75 * (q + 1) * (stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1), stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75)
                        ' Planet crossings always print the first letter of kk, because rk is 0
                        ' here.
                        hprint(Mid(kk, 1 + rk, 1), graph)
                        If stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1 Then q = q + 1 + (5 + (cw = "1")) * (q = 3 + (cw = "1")) Else q = 0
                        h = stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75
                    End If
                ElseIf (n < t(j, igraf - 1)) And (n >= t(j, igraf)) And (Math.Abs(t(j, igraf) - t(j, igraf - 1)) < 180) Then
                    p = (t(j, igraf - 1) - n) / (t(j, igraf - 1) - t(j, igraf))
                    okrag(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), 1.5, atrament, graph)
                    If ((Left(horoskop, 11) <> "okresharmon") And ((cykl = 6) Or ((cykl = 5) And (Not (pewu(2)))) Or ((cykl = 4) And (pw = 1) And (Not (pewu(1))) And (Not (pewu(2))) And (Not (pewu(3))) And (Not (pewu(4))) And (Not (pewu(5))) And (Not (pewu(6)))) Or ((cykl > 3) And (jas = 2)))) Or (Left(horoskop, 11) = "okresharmon") Then
                        hlinprzer(stm * (ha1 + ha2 * (igraf - 1 + p)), stn * (420 - n), stm * (ha1 + ha2 * (igraf - 1 + p)), stn * 420, graph)
                        If Left(horoskop, 11) = "okresharmon" Then h1 = h1 + 1
                    End If
                    If Left(horoskop, 11) <> "okresharmon" Then
                        hlocate(102.5 + 1.75 * (q + 1) * (stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1), stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75)
                        hprint(Mid(kk, 1 + rk, 1), graph)
                        If stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75 - h < 1 Then q = q + 1 + (5 + (cw = "1")) * (q = 3 + (cw = "1")) Else q = 0
                        h = stm * (ha1 + ha2 * (igraf - 1 + p)) / 7.0# + 0.75
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Searches levels z1g (starting from the caller's value) up to 6 for a free label slot in
    ''' column ok. gf(1, col) holds the next free level of each column, and the letter takes two
    ''' adjacent columns.
    ''' </summary>
    Sub efemgraf1(ByVal j As Short, ByVal graph As Graphics)
        Do
            ' A level is usable only when it matches this column's next free level. Otherwise the
            ' search moves one level further.
            If gf(1, ok) = z1g Then
                If gf(1, ok + 1) <= z1g Then
                    ' The row goes up for levels 0 to 2 (13, 11.2, 9.4) and then down below 13 for
                    ' levels 3 to 6 (14.8, 16.6, 18.4, 20.2).
                    hlocate(13 + 1.8 * z1g * (z1g < 3) - 1.8 * (z1g - 2) * (z1g > 2), ok + 0.5)
                    hprint(Mid(pla, j, 1), graph)
                    gf(1, ok) = z1g + 1
                    gf(1, ok + 1) = z1g + 1
                    a(j) = ok
                ElseIf (gf(1, ok - 1) <= z1g) And (ok > 8) Then
                    hlocate(13 + 1.8 * z1g * (z1g < 3) - 1.8 * (z1g - 2) * (z1g > 2), ok - 0.5)
                    hprint(Mid(pla, j, 1), graph)
                    gf(1, ok) = z1g + 1
                    gf(1, ok - 1) = z1g + 1
                    a(j) = ok
                End If
                ' The level is used up even when neither neighbour was free. In that case a(j)
                ' keeps its old value.
                gf(1, ok) = z1g + 1
                Exit Sub
            End If
            z1g = z1g + 1
        Loop While z1g <= 6
    End Sub
End Module
