' Scores one angle against a table of 30° target ranges keyed by the value pair
' eldprim(jk)/elcprim(jk) and the case number lj, then records a hit or adds penalty points for a
' miss. The angle ssl is first taken from x(1) or x(10) according to syt, nr and the parity of lj.
' The table runs only when n0 is 2 on entry, and optPojedyncze and optTradycyjne can add, drop or
' renumber the lj cases of some pairs, while for those pairs li is set from the same buttons. The
' table hands its result to the final step through the fields n0 and ssol: a hit appends j1 to
' elep or stores it in ele1, and a penalized miss adds to g and sets jest. lk and g only grow
' here, and when no branch matches, the ssol an earlier call left decides the miss.
Partial Public Class frmElekcja
    Inherits Form

    ''' <summary>
    ''' Tests one lj case for the pair eldprim(jk)/elcprim(jk). Nothing is tested unless n0 is 2 on
    ''' entry. First ssl is taken from x() according to the parity of lj and to syt/nr. It is then
    ''' checked against a 30° target range chosen by the pair, by lj and by
    ''' optPojedyncze/optTradycyjne. A hit sets n0 = 1 and records j1. A miss sets n0 = 0, and may
    ''' add to g and set jest = 1. Fields written here: ssl, ssol, n0, li, lk, elep, ele1, g, jest.
    ''' </summary>
    Private Sub HarmoniaWładców1()
        ' Odd and even lj read different angles. For lj = 3, lj / 2 is 1.5 against Int 1, so lj is
        ' odd; for lj = 4 both sides are 2, so it is even. This runs before the n0 test, so ssl
        ' changes even when nothing else is evaluated.
        If lj / 2 <> Int(lj / 2) Then
            ' And binds tighter than Or, so this reads (syt = 1 And nr = 0) Or syt = 3 Or syt = 5.
            ' nr matters only for syt = 1. For any other syt/nr combination ssl keeps the value it
            ' had before the call.
            If syt = 1 And nr = 0 Or syt = 3 Or syt = 5 Then
                ' With syt 2 or 4, or any syt outside 1, 3, 5 and 6, neither parity assigns, so
                ' ssl keeps whatever an earlier call left in it and the table below tests that old
                ' angle.
                ssl = x(1)
            ElseIf syt = 6 And nr = 0 Then
                ' For syt = 6 the sources swap compared with syt 3 and 5: odd lj reads x(10) and
                ' even lj reads x(1).
                ssl = x(10)
            End If
        Else
            ' For even lj with syt = 1, or with syt = 6 and nr not 0, no branch assigns, so ssl
            ' keeps its previous value.
            If syt = 3 Or syt = 5 Then
                ' Adds 180 and folds the result into [0, 360). With x(10) = 250 the sum 430
                ' becomes 70; with x(10) = 100 it stays 280. Int rounds down, so a negative sum
                ' also lands in range: x(10) = -210 gives -30 + 360 = 330.
                ssl = x(10) + 180 - 360 * Int((x(10) + 180) / 360)
            ElseIf syt = 6 And nr = 0 Then
                ' For the same lj, syt 3 and 5 fold x(10) after a + 180 shift, while this syt 6
                ' branch takes x(1) with no shift, so the two syt groups compare different
                ' quantities.
                ssl = x(1)
            End If
        End If
        ' Only n0 = 2 starts a test. Every branch that completes sets n0 to 0 or 1.
        If n0 = 2 Then
            ' Pairs are listed only with eldprim(jk) from 1 to 11 and elcprim(jk) greater than
            ' eldprim(jk). Any other pair, or an lj that has no branch, matches nothing here. In
            ' that case n0 stays 2 and ssol keeps its earlier value, so the step after the table
            ' takes its miss path with that old ssol.
            If eldprim(jk) = 1 Then
                ' Pairs are keyed by eldprim(jk) first, then elcprim(jk). Several values keep one
                ' range wherever they appear: elcprim 12 is tested against [30, 60) in all eleven
                ' pairs that contain it, and eldprim 5 against [0, 30) in all seven of its pairs,
                ' so a value's range is repeated across many branches.
                If elcprim(jk) = 2 Then
                    ' li is 1 for this pair whatever the option buttons say.
                    li = 1
                    ' lj 1 tests [90, 120), the range that pairs under eldprim 2 such as 2/6 and
                    ' 2/11 test for lj 1. lj 2 tests [120, 150), which every scored pair under
                    ' eldprim 1 tests in at least one case.
                    If lj = 1 Then
                        ' Target ranges are 30° wide, here with the lower edge included and the
                        ' upper excluded. A hit sets n0 = 1 and ssol to the upper edge. A miss
                        ' sets n0 = 0 and ssol to the lower edge, and the penalty step at the end
                        ' measures from that edge.
                        If ssl >= 90 And ssl < 120 Then
                            ' A hit sends the end of the routine to the record step, which never
                            ' reads ssol, so the upper edge stored next matters only to a later
                            ' call in which no branch matches.
                            n0 = 1
                            ssol = 120
                        Else
                            ' Worked miss with ssol = 90: ssl = 150 lies 60° past the edge, so the
                            ' forward arc 300 adds Int(300 / 15) = 20 to g; ssl = 60 lies 30°
                            ' behind and adds nothing.
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 2 Then
                        ' The upper edge is excluded. ssl = 150 misses lj 2 and, 30° past the edge
                        ' 120, adds Int(330 / 15) = 22. ssl = 119.9 misses by lying 0.1° behind
                        ' the edge and adds nothing.
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    End If
                ElseIf elcprim(jk) = 3 Then
                    ' In arithmetic VB turns True into -1 and False into 0. So li is 2 - 1 = 1
                    ' when optPojedyncze is checked and 2 when it is not. lj 3 and 4 below are
                    ' handled only when optPojedyncze is unchecked. The same conversion drives
                    ' every option-dependent li and lj formula in this routine.
                    li = 2 + optPojedyncze.Checked
                    ' lj 1 and 2 apply whatever optPojedyncze says. lj 1 tests [60, 90), the range
                    ' eldprim 3 pairs such as 3/6 and 3/10 also test.
                    If lj = 1 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 2 Then
                        ' For lj 2 a miss at ssl = 170 lies 50° past the edge 120, so the arc 310
                        ' adds Int(310 / 15) = 20; a miss at 300 lies exactly 180° past and adds
                        ' nothing.
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        ' lj 3 repeats the lj 2 range [120, 150), so one ssl can hit both cases;
                        ' because lj 3 is odd, its hit appends j1 to elep, where the lj 2 hit set
                        ' ele1.
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        ' ssl = 179.99 hits lj 4 and sets ssol to 180, while ssl = 180 misses and,
                        ' 30° past the edge 150, adds Int(330 / 15) = 22.
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                ElseIf elcprim(jk) = 4 Then
                    ' As above, li is 1 when optPojedyncze is checked and 2 when it is not.
                    li = 2 + optPojedyncze.Checked
                    ' The first two ranges apply only when optPojedyncze is unchecked. When it is
                    ' checked both branches are skipped, and lj 1 and 2 fall through to the
                    ' remapped branches below.
                    If lj = 1 And optPojedyncze.Checked = False Then
                        ' Unchecked, lj 1 tests [30, 60). A miss at ssl = 10 sits 20° behind the
                        ' edge 30 and costs nothing, while ssl = 200 lies 170° past and adds
                        ' Int(190 / 15) = 12.
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                        ' 3 + 2 * optPojedyncze.Checked is 3 when the box is unchecked and 3 - 2 =
                        ' 1 when it is checked, so with the box checked lj 1 is tested here
                        ' against [120, 150) instead of [30, 60).
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                        ' Likewise 4 - 2 = 2: with optPojedyncze checked, lj 2 meets [180, 210)
                        ' here, and lj 3 and 4 then match no branch of this pair, which leaves n0
                        ' at 2.
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    End If
                ElseIf elcprim(jk) = 5 Then
                    ' Subtracting a checked box adds 1, so li is 2 with optTradycyjne checked and
                    ' 1 without. lj 3 and 4 below exist only under optTradycyjne.
                    li = 1 - (optTradycyjne.Checked)
                    ' lj 1 and 2 apply with or without optTradycyjne. With it checked, lj 3
                    ' repeats the lj 2 range [120, 150) and lj 4 adds [210, 240).
                    If lj = 1 Then
                        ' The range here is [0, 30). On a miss ssol becomes 360, which is the same
                        ' point as 0 on the circle, so the final step measures from the 0° edge.
                        If ssl < 30 Then
                            ' No lower bound is tested, so any ssl below 30 hits, a negative one
                            ' included. Odd lj reads x(1) without folding, so with syt 3, x(1) =
                            ' -5 hits here.
                            n0 = 1
                            ssol = 30
                        Else
                            ' With ssol = 360 only the first clause of the final test can apply
                            ' below 360. ssl = 100 gives 360 - 100 = 260 > 180 and adds Int(260 /
                            ' 15) = 17, while ssl = 200 gives 160 and adds nothing.
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        ' lj 4 tests [210, 240), a range that every pair containing 11 tests in
                        ' some case. A miss at ssl = 300 lies 90° past the edge 210 and adds
                        ' Int(270 / 15) = 18.
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 6 Then
                    ' This pair has just two cases, one per parity: a hit for lj 1 can append to
                    ' elep and a hit for lj 2 can set ele1. lj 1 tests [120, 150) and lj 2 tests
                    ' [150, 180). The ranges are adjacent, so ssl = 150 misses lj 1 at its
                    ' excluded edge but hits lj 2.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                ElseIf elcprim(jk) = 7 Then
                    ' Without optTradycyjne only lj 1 [120, 150) and lj 2 [240, 270) apply. With
                    ' it, lj 3 adds the range [330, 360) and lj 4 repeats [120, 150).
                    li = 1 - (optTradycyjne.Checked)
                    If lj = 1 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 2 Then
                        ' A miss at ssl = 100 lies 140° behind the edge 240, and one at 60 lies
                        ' exactly 180° behind; neither is penalized. At ssl = 40, 200° behind, the
                        ' arc 200 adds Int(200 / 15) = 13.
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        ' No upper bound is tested, so ssl >= 330 relies on ssl being below 360.
                        ' The fold for syt 3 and 5 ensures this only for even lj; x(1) and x(10)
                        ' are otherwise used as they are. The same holds for every ssl < 30 test.
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ' On a miss the edge is 330. ssl = 30 passes the first clause of the
                            ' final test because 330 - 30 = 300 > 180, and since 300 is not below
                            ' 180 it adds Int(300 / 15) = 20.
                            ssol = 330
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    End If
                ElseIf elcprim(jk) = 8 Then
                    ' Two cases: lj 1 repeats [120, 150) and lj 2 tests [270, 300), the range that
                    ' each pair under eldprim 8 also tests.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    End If
                ElseIf elcprim(jk) = 9 Then
                    ' This pair is never scored. jest is set to 0 and the routine returns with n0
                    ' still 2, g untouched and no j1 recorded.
                    jest = 0
                    ' Returning here skips the table's remaining tests and the record and penalty
                    ' steps, so li, ssol, elep, lk, ele1 and g all keep what they held before the
                    ' call.
                    Exit Sub
                ElseIf elcprim(jk) = 10 Then
                    ' Two cases: lj 1 tests [330, 360), whose hit edge is stored as 360 rather
                    ' than 0, and lj 2 tests [120, 150).
                    li = 1
                    If lj = 1 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    ElseIf lj = 2 Then
                        ' lj 2 tests [210, 240). With ssl = 225 it hits, and because lj 2 is even
                        ' the record step then stores j1 in ele1.
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        ' lj 1 tests [30, 60), the range every pair containing 12 tests. ssl = 45
                        ' hits and sets ssol to 60. ssl = 60 misses and, 30° past the edge 30,
                        ' adds Int(330 / 15) = 22.
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 120 And ssl < 150 Then
                            n0 = 1
                            ssol = 150
                        Else
                            n0 = 0
                            ssol = 120
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 2 Then
                ' Each scored pair under eldprim 2 tests [90, 120) in at least one case, much as
                ' eldprim 1 pairs share [120, 150).
                If elcprim(jk) = 3 Then
                    ' (optPojedyncze.Checked = False) is -1 when the box is unchecked, so li is 1
                    ' + 1 = 2 without optPojedyncze and 1 with it. lj 3 and 4 exist only when it
                    ' is unchecked.
                    li = 1 - (optPojedyncze.Checked = False)
                    ' Without optPojedyncze, lj 2 and lj 3 both test [90, 120), so one ssl can hit
                    ' twice, once setting ele1 and once appending to elep. lj 4 adds [150, 180).
                    If lj = 1 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                ElseIf elcprim(jk) = 4 Then
                    ' li is 1 with optPojedyncze checked and 2 without. lj 1 and 2 are remapped
                    ' below in the same way as for the pair 1/4.
                    li = 2 + optPojedyncze.Checked
                    ' Same layout as 1/4 with [90, 120) in place of [120, 150). Unchecked, lj 1 to
                    ' 4 test [30, 60), [90, 120), [90, 120) and [180, 210). Checked, lj 1 and 2
                    ' take the last two ranges through 3 - 2 and 4 - 2.
                    If lj = 1 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    End If
                ElseIf elcprim(jk) = 5 Then
                    ' li is 2 with optTradycyjne checked and 1 without. lj 3 and 4 exist only
                    ' under optTradycyjne.
                    li = 1 - (optTradycyjne.Checked)
                    ' lj 1 [0, 30) and lj 2 [90, 120) apply in either state, and optTradycyjne
                    ' adds lj 3, a repeat of [90, 120), and lj 4 [210, 240). A miss of lj 1 at ssl
                    ' = 120 gives 360 - 120 = 240 and adds Int(240 / 15) = 16.
                    If lj = 1 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 6 Then
                    ' Two cases, [90, 120) for lj 1 and [150, 180) for lj 2. A miss of lj 1 at ssl
                    ' = 120, the excluded upper edge, lies 30° past 90 and adds 22; a miss at ssl
                    ' = 0 lies 90° behind and adds nothing.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                ElseIf elcprim(jk) = 7 Then
                    ' li is 2 with optTradycyjne checked and 1 without, matching the
                    ' optTradycyjne-only lj 3 and 4.
                    li = 1 - (optTradycyjne.Checked)
                    ' Cases follow 1/7 with [90, 120) in place of [120, 150). lj 2 tests [240,
                    ' 270), and under optTradycyjne lj 3 tests [330, 360) and lj 4 returns to [90,
                    ' 120).
                    If lj = 1 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    End If
                ElseIf elcprim(jk) = 8 And optTradycyjne.Checked = False Then
                    ' The pair 2/8 is excluded only when optTradycyjne is unchecked. jest is set
                    ' to 0, n0 stays 2 and nothing else changes.
                    jest = 0
                    ' This exit comes before li is set, so for 2/8 without optTradycyjne, li, ssol
                    ' and n0 all keep what the previous call left.
                    Exit Sub
                ElseIf elcprim(jk) = 8 And optTradycyjne.Checked = True Or elcprim(jk) = 9 Then
                    li = 1
                    If lj = 1 Then
                        ' A miss of lj 1 at ssl = 340 lies 40° past the edge 300 and adds Int(320
                        ' / 15) = 21, while a miss at ssl = 200 lies 100° behind and adds nothing.
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    li = 1
                    If lj = 1 Then
                        ' ssl = 350 hits and stores ssol = 360. ssl = 10 misses; since 330 - 10 =
                        ' 320 exceeds 180, it counts as 40° past the edge and adds Int(320 / 15) =
                        ' 21.
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    ElseIf lj = 2 Then
                        ' On a miss, ssl = 30 lies exactly 180° behind the edge 210 and adds
                        ' nothing, while ssl = 20, 190° behind, adds Int(190 / 15) = 12.
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    ' lj 1 tests [30, 60) and lj 2 tests [90, 120). ssl = 100 misses lj 1, lying
                    ' 70° past the edge 30, and adds Int(290 / 15) = 19.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 90 And ssl < 120 Then
                            n0 = 1
                            ssol = 120
                        Else
                            n0 = 0
                            ssol = 90
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 3 Then
                ' Unchecked, its eight cases use four ranges, each twice: [30, 60) for lj 1 and 3,
                ' [60, 90) for lj 2 and 5, [150, 180) for lj 4 and 7, and [180, 210) for lj 6 and
                ' 8.
                If elcprim(jk) = 4 Then
                    ' 3 * Checked is -3 when optPojedyncze is checked, so li is 4 - 3 = 1 then and
                    ' 4 otherwise. Without optPojedyncze there are eight lj cases; with it there
                    ' are two.
                    li = 4 + 3 * (optPojedyncze.Checked)
                    If lj = 1 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 5 + 4 * optPojedyncze.Checked Then
                        ' 5 + 4 * (-1) = 1, so with optPojedyncze checked lj 1 meets [60, 90)
                        ' here; unchecked, the test reads lj = 5. Every earlier branch of this
                        ' pair needs the box unchecked, so none of them takes lj 1 first when it
                        ' is checked.
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 6 + 4 * optPojedyncze.Checked Then
                        ' 6 + 4 * (-1) = 2: checked, lj 2 meets [180, 210) here, and lj 3 to 8
                        ' then match nothing for this pair.
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 7 And optPojedyncze.Checked = False Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 8 And optPojedyncze.Checked = False Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    End If
                ElseIf elcprim(jk) = 5 Then
                    ' li values: 2 with neither box checked, 1 with only optPojedyncze, 4 with
                    ' only optTradycyjne, 3 with both. lj 1 and 2 always apply, lj 3 and 4 only
                    ' without optPojedyncze, and lj 5 to 8 only with optTradycyjne.
                    li = 2 + (optPojedyncze.Checked) - 2 * (optTradycyjne.Checked)
                    ' In order, lj 1 [0, 30) and lj 2 [60, 90) apply in either state. Without
                    ' optPojedyncze, lj 3 repeats [0, 30) and lj 4 tests [150, 180). Under
                    ' optTradycyjne, lj 5 to 8 test [60, 90), [210, 240), [150, 180) and [210,
                    ' 240).
                    If lj = 1 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        ' lj 3 repeats the lj 1 range [0, 30), only without optPojedyncze. Both lj
                        ' values are odd, so an ssl that hits both appends j1 to elep twice.
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 5 And optTradycyjne.Checked = True Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 6 And optTradycyjne.Checked = True Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 7 And optTradycyjne.Checked = True Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 8 And optTradycyjne.Checked = True Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 6 Then
                    ' Two cases, [60, 90) then [150, 180). A miss of lj 1 at ssl = 100 lies 40°
                    ' past the edge 60 and adds Int(320 / 15) = 21.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                ElseIf elcprim(jk) = 7 And optPojedyncze.Checked Then
                    ' With optPojedyncze checked the pair 3/7 is not scored. jest is set to 0 and
                    ' n0 stays 2.
                    jest = 0
                    ' li is not written before this exit, so it keeps the value from the previous
                    ' call.
                    Exit Sub
                ElseIf elcprim(jk) = 7 And optPojedyncze.Checked = False Then
                    ' li is 2 with optTradycyjne checked and 1 without. lj 3 and 4 exist only
                    ' under optTradycyjne.
                    li = 1 - (optTradycyjne.Checked)
                    ' Without optPojedyncze the layout matches 1/7 and 2/7 with [150, 180) as the
                    ' first range. lj 2 tests [240, 270), and under optTradycyjne lj 3 tests [330,
                    ' 360) and lj 4 tests [60, 90).
                    If lj = 1 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    End If
                ElseIf elcprim(jk) = 8 Then
                    ' li takes the same values as for the pair 3/5: 2, 1, 4 or 3 for neither box,
                    ' optPojedyncze only, optTradycyjne only, or both.
                    li = 2 + (optPojedyncze.Checked) - 2 * (optTradycyjne.Checked)
                    ' These two ranges apply only without optPojedyncze. With it checked, lj 1 and
                    ' 2 go to the remapped branches that follow.
                    If lj = 1 And optPojedyncze.Checked = False Then
                        ' Unchecked, lj 1 to 4 test [150, 180), [270, 300), [270, 300) and [60,
                        ' 90); checked, 3 - 2 and 4 - 2 move the last two to lj 1 and 2. lj 5 to 8
                        ' depend only on optTradycyjne, so they are tested in either optPojedyncze
                        ' state.
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 5 And optTradycyjne.Checked = True Then
                        ' Under optTradycyjne, lj 5 to 8 test [150, 180), [300, 330), [300, 330)
                        ' and [60, 90). lj 6 and 7 share a range and differ only in parity, so one
                        ' ssl can hit both.
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 6 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 7 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 8 And optTradycyjne.Checked = True Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    End If
                ElseIf elcprim(jk) = 9 Then
                    ' li is 2 without optPojedyncze and 1 with it.
                    li = 1 - (optPojedyncze.Checked = False)
                    ' Unchecked, lj 1 to 4 test [150, 180), [300, 330), [300, 330) and [60, 90).
                    ' Checked, the first two branches are skipped, and lj 1 and 2 reach the last
                    ' two ranges through 3 - 2 and 4 - 2.
                    If lj = 1 And optPojedyncze.Checked = False Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    ' Two cases: lj 1 tests [330, 360) and lj 2 tests [60, 90).
                    li = 1
                    If lj = 1 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    ' li is 2 without optPojedyncze and 1 with it. The extra cases it admits are
                    ' lj 3 [150, 180) and lj 4, a repeat of the lj 2 range [210, 240).
                    li = 1 - (optPojedyncze.Checked = False)
                    If lj = 1 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        ' lj 1 [30, 60) and lj 2 [60, 90) meet at 60. ssl = 60 misses lj 1 at its
                        ' excluded edge, adding Int(330 / 15) = 22 as 30° past 30, yet hits lj 2.
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 60 And ssl < 90 Then
                            n0 = 1
                            ssol = 90
                        Else
                            n0 = 0
                            ssol = 60
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 4 Then
                ' Every other scored pair under eldprim 4 tests [180, 210) in some case. 4/5 tests
                ' it only under optTradycyjne, as lj 3, after lj 1 [0, 30) and lj 2 [30, 60),
                ' which need optPojedyncze unchecked; lj 4 adds [210, 240).
                If elcprim(jk) = 5 Then
                    ' li is 1 with neither box checked, 0 with only optPojedyncze, 2 with only
                    ' optTradycyjne and 1 with both. lj 1 and 2 need optPojedyncze unchecked, and
                    ' lj 3 and 4 need optTradycyjne. With only optPojedyncze checked, no branch of
                    ' this pair matches.
                    li = -(optPojedyncze.Checked = False) - (optTradycyjne.Checked)
                    ' lj 1 and 2 apply only when optPojedyncze is unchecked.
                    If lj = 1 And optPojedyncze.Checked = False Then
                        ' A miss of lj 1 at ssl = 90 gives 360 - 90 = 270 and adds Int(270 / 15) =
                        ' 18. At ssl = 180 the gap is exactly 180 and nothing is added.
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 6 Then
                    ' Two adjacent cases, [150, 180) then [180, 210). A miss of lj 2 at ssl = 179
                    ' lies 1° behind the edge 180 and adds nothing, even though it sits just
                    ' outside the range.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    End If
                ElseIf elcprim(jk) = 7 Then
                    ' li is 2 without optPojedyncze and 1 with it. lj 3 and 4 exist only when it
                    ' is unchecked.
                    li = 1 - (optPojedyncze.Checked = False)
                    ' lj 1 [180, 210) and lj 2 [240, 270) apply in either state. Without
                    ' optPojedyncze, lj 3 repeats [240, 270) and lj 4 adds [30, 60).
                    If lj = 1 Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                ElseIf elcprim(jk) = 8 Then
                    ' li is 2 with neither box checked, 1 with only optPojedyncze, 4 with only
                    ' optTradycyjne and 3 with both.
                    li = 1 - (optPojedyncze.Checked = False) - 2 * (optTradycyjne.Checked)
                    ' No branch of this pair tests optPojedyncze, which changes li only. lj 1
                    ' [180, 210) and lj 2 [270, 300) apply in either state, and optTradycyjne
                    ' decides the rest.
                    If lj = 1 Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 5 + 2 * (optTradycyjne.Checked = False) Then
                        ' (optTradycyjne.Checked = False) is -1 when the box is unchecked, so the
                        ' test reads lj = 3 and lj 3 meets [270, 300) here. When the box is
                        ' checked it reads lj = 5, as lj 3 is then taken by the branch above.
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 6 + 2 * (optTradycyjne.Checked = False) Then
                        ' Likewise 6 - 2 = 4: unchecked, lj 4 meets [30, 60) here. Checked, lj 4
                        ' goes to the [300, 330) branch above and this one serves lj 6.
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 7 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 8 And optTradycyjne.Checked = True Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                ElseIf elcprim(jk) = 9 Then
                    ' li is 2 without optPojedyncze and 1 with it. lj 3 and 4 exist only when it
                    ' is unchecked.
                    li = 1 - (optPojedyncze.Checked = False)
                    ' Same layout as 4/7 with [300, 330) in place of [240, 270). lj 1 tests [180,
                    ' 210); lj 2 and, without optPojedyncze, lj 3 test [300, 330); lj 4 tests [30,
                    ' 60).
                    If lj = 1 Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 3 And optPojedyncze.Checked = False Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 4 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    ' li is 2 without optPojedyncze and 1 with it. The first two ranges apply only
                    ' when it is unchecked.
                    li = 1 - (optPojedyncze.Checked = False)
                    ' Unchecked, lj 1 to 4 test [330, 360), [30, 60), [180, 210) and [330, 360).
                    ' Checked, 3 - 2 and 4 - 2 leave lj 1 on [180, 210) and lj 2 on [330, 360).
                    If lj = 1 And optPojedyncze.Checked = False Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 2 And optPojedyncze.Checked = False Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 3 + 2 * optPojedyncze.Checked Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 4 + 2 * optPojedyncze.Checked Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    ' Two adjacent cases, [180, 210) then [210, 240); ssl = 210 misses lj 1 at its
                    ' excluded edge and hits lj 2.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            ' A miss of lj 1 against the edge 30 at ssl = 200 lies 170° past and
                            ' adds Int(190 / 15) = 12. At ssl = 210, exactly 180° past, nothing is
                            ' added.
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 180 And ssl < 210 Then
                            n0 = 1
                            ssol = 210
                        Else
                            n0 = 0
                            ssol = 180
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 5 Then
                ' Every pair under eldprim 5 tests [0, 30) in one of its plain cases, and each
                ' miss on that range uses 360 as the edge.
                If elcprim(jk) = 6 Then
                    li = 1
                    If lj = 1 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                ElseIf elcprim(jk) = 7 Then
                    ' 3 * Checked is -3, so li is 4 with optTradycyjne checked and 1 without. lj 3
                    ' to 8 exist only under optTradycyjne.
                    li = 1 - 3 * (optTradycyjne.Checked)
                    ' Without optTradycyjne, lj 1 tests [240, 270) and lj 2 tests [0, 30). With
                    ' it, the eight cases pair up by range: [240, 270) for lj 1 and 6, [0, 30) for
                    ' lj 2 and 4, [330, 360) for lj 3 and 8, and [210, 240) for lj 5 and 7.
                    If lj = 1 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 2 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        ' The explicit ssl < 360 makes this the same range as the plain ssl >= 330
                        ' tests elsewhere whenever ssl is below 360.
                        If ssl >= 330 And ssl < 360 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 5 And optTradycyjne.Checked = True Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 6 And optTradycyjne.Checked = True Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 7 And optTradycyjne.Checked = True Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 8 And optTradycyjne.Checked = True Then
                        If ssl >= 330 And ssl < 360 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 8 Then
                    ' li is 4 with optTradycyjne checked and 1 without. lj 3 to 8 exist only under
                    ' optTradycyjne.
                    li = 1 - 3 * (optTradycyjne.Checked)
                    ' Same pairing scheme as 5/7: [270, 300) for lj 1 and 6, [0, 30) for lj 2 and
                    ' 4, [300, 330) for lj 3 and 8, and [240, 270) for lj 5 and 7, the last six
                    ' cases only under optTradycyjne.
                    If lj = 1 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 2 Then
                        ' A miss of lj 2 at ssl = 300 gives 360 - 300 = 60, under 180, so nothing
                        ' is added; a miss at ssl = 150 gives 210 and adds Int(210 / 15) = 14.
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 5 And optTradycyjne.Checked = True Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 6 And optTradycyjne.Checked = True Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 7 And optTradycyjne.Checked = True Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 8 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    End If
                ElseIf elcprim(jk) = 9 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            ' A miss of lj 1 at ssl = 100 lies 200° behind the edge 300, more than
                            ' 180, so the arc 200 adds Int(200 / 15) = 13.
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 2 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    ' Both ranges touch 0°: [330, 360) for lj 1 and [0, 30) for lj 2, so together
                    ' they cover the 60° around 0°, split by parity.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 2 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 2 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    ' Here [0, 30) is lj 1 and [30, 60) is lj 2, the reverse of 5/7 to 5/11, where
                    ' [0, 30) is lj 2.
                    li = 1
                    If lj = 1 Then
                        If ssl < 30 Then
                            n0 = 1
                            ssol = 30
                        Else
                            n0 = 0
                            ssol = 360
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 6 Then
                ' Every scored pair under eldprim 6 tests [150, 180) in one of its two cases.
                If elcprim(jk) = 7 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    End If
                ElseIf elcprim(jk) = 8 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            ' A miss of lj 2 at ssl = 0 gives 270 - 0 = 270 > 180, so the arc 270
                            ' adds Int(270 / 15) = 18.
                            n0 = 0
                            ssol = 270
                        End If
                    End If
                ElseIf elcprim(jk) = 9 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    ' The pair 6/10 is never scored. jest is set to 0, n0 stays 2 and nothing is
                    ' recorded.
                    jest = 0
                    ' As with 1/9, nothing past this point runs for 6/10, and li keeps its
                    ' previous value.
                    Exit Sub
                ElseIf elcprim(jk) = 11 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    ' lj 1 tests [30, 60), the range of 12, and lj 2 tests [150, 180), the range
                    ' of 6.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 150 And ssl < 180 Then
                            n0 = 1
                            ssol = 180
                        Else
                            n0 = 0
                            ssol = 150
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 7 Then
                ' Without optTradycyjne, lj 1 tests [240, 270) and lj 2 tests [270, 300). With it,
                ' lj 3 and 4 repeat those two, and lj 5 to 8 test [270, 300), [330, 360), [300,
                ' 330) and [330, 360).
                If elcprim(jk) = 8 Then
                    ' li is 4 with optTradycyjne checked and 1 without. lj 3 to 8 exist only under
                    ' optTradycyjne.
                    li = 1 - 3 * (optTradycyjne.Checked)
                    If lj = 1 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 3 And optTradycyjne.Checked = True Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 4 And optTradycyjne.Checked = True Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 5 And optTradycyjne.Checked = True Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 6 And optTradycyjne.Checked = True Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 7 And optTradycyjne.Checked = True Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 8 And optTradycyjne.Checked = True Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 9 Then
                    ' Two cases, [240, 270) then [300, 330). A miss of lj 2 at ssl = 270 lies 30°
                    ' behind 300 and adds nothing.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            ' A miss of lj 2 at ssl = 300 lies 30° behind the edge 330 and adds
                            ' nothing.
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 240 And ssl < 270 Then
                            n0 = 1
                            ssol = 270
                        Else
                            n0 = 0
                            ssol = 240
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            ' A miss of lj 2 at ssl = 100 lies 70° past the edge 30 and adds
                            ' Int(290 / 15) = 19.
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 8 Then
                ' From here on each pair has exactly two cases, lj 1 and 2, with li = 1 and no
                ' option test.
                If elcprim(jk) = 9 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    End If
                ElseIf elcprim(jk) = 10 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 2 Then
                        ' ssl = 0 misses lj 2. Since 330 - 0 = 330 exceeds 180, it counts as 30°
                        ' past the edge and adds Int(330 / 15) = 22.
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    ' 8/11 puts the range of 11, [210, 240), at lj 1 and [270, 300) at lj 2.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 270 And ssl < 300 Then
                            n0 = 1
                            ssol = 300
                        Else
                            n0 = 0
                            ssol = 270
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 9 Then
                If elcprim(jk) = 10 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 11 Then
                    ' 9/11 tests the range of 11, [210, 240), for lj 1 and [300, 330) for lj 2.
                    ' This is the reverse of 9/10 and 9/12, where [300, 330) is lj 1.
                    li = 1
                    If lj = 1 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 300 And ssl < 330 Then
                            n0 = 1
                            ssol = 330
                        Else
                            n0 = 0
                            ssol = 300
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 10 Then
                ' lj 1 tests [210, 240) and lj 2 tests [330, 360). A miss of lj 2 at ssl = 200
                ' lies 130° behind 330 and adds nothing.
                If elcprim(jk) = 11 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            n0 = 0
                            ssol = 330
                        End If
                    End If
                ElseIf elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 330 Then
                            n0 = 1
                            ssol = 360
                        Else
                            ' A miss of lj 1 at ssl = 100 lies 230° behind the edge 330, so the
                            ' arc 230 adds Int(230 / 15) = 15.
                            n0 = 0
                            ssol = 330
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                End If
            ElseIf eldprim(jk) = 11 Then
                ' 11/12 tests [210, 240) for lj 1 and [30, 60) for lj 2.
                If elcprim(jk) = 12 Then
                    li = 1
                    If lj = 1 Then
                        If ssl >= 210 And ssl < 240 Then
                            n0 = 1
                            ssol = 240
                        Else
                            n0 = 0
                            ssol = 210
                        End If
                    ElseIf lj = 2 Then
                        If ssl >= 30 And ssl < 60 Then
                            n0 = 1
                            ssol = 60
                        Else
                            n0 = 0
                            ssol = 30
                        End If
                    End If
                End If
            End If
            ' n0 is 1 only after a range hit and 0 after a miss. It is still 2 when no branch
            ' matched, and that case also goes to the miss path below.
            If n0 = 1 Then
                ' On a hit, odd lj appends j1 to elep, while even lj overwrites the single value
                ' ele1.
                If Int(lj / 2) <> lj / 2 Then
                    ' lk is raised before the store, so each hit writes elep(lk + 1), and elep
                    ' must have room for that index. Nothing here checks for duplicates, so a
                    ' repeated hit stores j1 again.
                    lk = lk + 1
                    ' With lk at 0 before the first hit, successive odd-lj hits fill elep(1),
                    ' elep(2) and so on; nothing in this routine lowers or resets lk.
                    elep(lk) = j1
                Else
                    ' Only the latest even-lj hit survives in ele1.
                    ele1 = j1
                End If
            Else
                ' And binds tighter than Or. The test is true when ssl lies less than 180° past
                ' ssol going round the circle. Examples: ssol = 120 with ssl = 200 is 80° past;
                ' ssol = 300 with ssl = 10 is 70° past across 0°. Both are penalized. ssl equal to
                ' ssol, exactly 180° past, or behind ssol (for example 100 against 120) is not.
                If ssl < ssol And ssol - ssl > 180 Or ssl > ssol And ssl - ssol < 180 Then
                    ' ssl is overwritten here, so after a penalized miss it no longer holds the
                    ' angle.
                    ssl = Math.Abs(ssl - ssol)
                    ' This turns the difference into the arc running forward from ssl round to
                    ' ssol. For 200 against 120 the difference 80 becomes 360 - 80 = 280. For 10
                    ' against 300 the difference is 290 and stays as it is. The result always
                    ' exceeds 180.
                    If ssl < 180 Then
                        ' Only the second clause of the test above can give a difference below
                        ' 180. Under the first clause the difference already exceeds 180 and is
                        ' kept as it is.
                        ssl = 360 - ssl
                    End If
                    ' One point per whole 15°, truncated: an arc of 280 adds Int(18.67) = 18.
                    ' Because the arc exceeds 180, each penalized miss adds at least 12.
                    g = g + Int(ssl / 15)
                    ' jest is set to 1 only on this penalized-miss path.
                    jest = 1
                Else
                    ' A miss with ssl at or behind ssol, or exactly 180° past it, leaves g
                    ' unchanged.
                    jest = 0
                End If
            End If
        Else
            ' When n0 was not 2 only jest is reset. ssl has already been changed above, while
            ' ssol, n0, li, g and the lists keep their values.
            jest = 0
        End If
    End Sub

End Class
