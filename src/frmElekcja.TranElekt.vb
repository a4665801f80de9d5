' Steps a date/time value forward Deklar.nk times and, at each step, compares the pairwise
' differences of the Deklar.s entries with the multiples of 30 from 0 to 180, recording each pair
' whose difference crossed such a multiple since the previous step. Crossings are placed in
' time-ordered buckets by linear interpolation. The buckets are then walked in order, and each
' entry is either appended to the eld/elc/elep/elek result arrays, used to restart the search from
' a new starting point, or used to end it, depending on Deklar.elekt, elekrok and syt. Deklar.u
' holds the previous step's differences and Deklar.t the current ones, and the copy from t to u at
' the end of each step is what lets the next step detect a change. In the single-day run, near
' matches at the first and last steps are also compared, so that pairs never appended during the
' walk can still be added.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Runs the whole search in one call. Labels 1 and 3 act as the restart and exit points, so
    ''' where they sit decides which state survives a restart.
    ''' </summary>
    Private Sub tranElekt()
        Dim i As Long
        ' Local per-pair tables indexed 1 to 12. pnoj and rnoj keep the first-step match (multiple
        ' index plus one, and signed offset from the exact multiple), pbad and rbad keep the same
        ' at the last step, and pep holds the multiple plus one for pairs appended during the
        ' walk; zero means none.
        Dim pnoj(12, 12), pbad(12, 12), pep(12, 12) As Integer
        Dim rnoj(12, 12), rbad(12, 12) As Double
        ' These counters are reset only here, above label 1, so a restart through GoTo 1 keeps the
        ' current values of lic, licz and ele.
        Deklar.lic = 0
        Deklar.licz = 0
        Deklar.ele = 0
        ' kw chooses which field each step advances: 1 adds one to Deklar.d, 3 adds one to
        ' Deklar.g. It also sits above label 1, so it is not recomputed after a restart.
        If Deklar.elekt = 2 Then Deklar.kw = 1 Else Deklar.kw = 3

        ' Saves the starting y, m and d so later branches can rewind to them; g and f start at
        ' zero.
        Deklar.yp = Deklar.y : Deklar.mp = Deklar.m : Deklar.dp = Deklar.d
        Deklar.gp = 0 : Deklar.fp = 0 : Deklar.g = 0 : Deklar.f = 0
1:      If Val(Deklar.tetka) > 0.0# Then Deklar.zmiana = "n" : SprawdzStrefe(1) Else If Deklar.sc <> "m" Then Deklar.sc = "0"
        Deklar.jał = 0
        ' Only a first pass (elekt 1 or 2) clears ljał and kjał; after the switch to elekt 3 they
        ' keep the values found before the restart.
        If Deklar.elekt < 3 Then Deklar.ljał = 0 : Deklar.kjał = 0
        ' Rewinds to the saved start, which after a restart is the new point stored just before
        ' GoTo 1.
        If Deklar.elekt < 4 Then Deklar.y = Deklar.yp : Deklar.m = Deklar.mp : Deklar.d = Deklar.dp : Deklar.g = Deklar.gp : Deklar.f = Deklar.fp
        czasgw()
        pozycje("")
        ' Seeds u with the differences s(j) - s(a) so the first step has a previous value to
        ' compare against. Entries of s at 1000 or above are left out everywhere, and pewu is only
        ' ever set to True here, never cleared.
        For j As Short = 1 To 17
            If Deklar.s(j) < 1000.0# Then Deklar.pewu(j) = True
            For a As Short = 1 To 17
                If Deklar.s(a) < 1000.0# Then Deklar.u(j, a) = Deklar.s(j) - Deklar.s(a)
            Next
        Next

        ' Picks nk, the step count. With elekt 4 the radio buttons decide: month runs dk steps
        ' advancing d, single day runs 24 steps advancing g, and several days runs 168 steps
        ' advancing g.
        If Deklar.rw = 2 Then
            If Deklar.elekt = 4 Then
                If optMiesiąc.Checked Then
                    Deklar.nk = Deklar.dk : Deklar.kw = 1
                Else If optDzień.Checked Then
                    Deklar.nk = 24 : Deklar.kw = 3
                    For a As Short = 1 To 12
                        For b As Short = 1 To 12
                            pnoj(a, b) = 0 : pep(a, b) = 0
                        Next
                    Next
                Else If optDni.Checked Then
                    Deklar.nk = 168 : Deklar.kw = 3
                End If
            Else
                ' For elekt other than 4, only kw 3 takes dk; with kw 1, nk keeps whatever value
                ' it already had.
                If Deklar.kw = 3 Then Deklar.nk = Deklar.dk
            End If
        Else
            ' Outside rw 2, elekt 1 takes 24 steps per unit of j2 - j1 (a span of 1.5 gives 36),
            ' and every other elekt takes 720.
            If Deklar.elekt = 1 Then Deklar.nk = Int(24 * (Deklar.j2 - Deklar.j1)) Else Deklar.nk = 720
            Deklar.y = Deklar.yp : Deklar.m = Deklar.mp : Deklar.d = Deklar.dp
        End If

        For i = 1 To Deklar.nk
            ' Keeps a copy of the date fields from before verdat and the advance below.
            Deklar.des = Deklar.d : Deklar.mes = Deklar.m : Deklar.ys = Deklar.y
            Deklar.gs = Deklar.g : Deklar.fs = Deklar.f
            verdat()
            If Deklar.kw = 1 Then Deklar.d = Deklar.d + 1 Else Deklar.g = Deklar.g + 1
            datajul() : gdwa() : uni() : pozycjeTab("")
            ' VB converts True to -1, so 60 + 35 * (kw = 1) is 25 when kw is 1 and 60 otherwise.
            ' Only the buckets used this step are cleared.
            For jał As Short = 1 To 60 + 35 * (Deklar.kw = 1)
                Deklar.ha(jał) = 0
                For b As Short = 1 To 60
                    Deklar.av(jał, b) = 0 : Deklar.ay(jał, b) = 0 : Deklar.gr(jał, b) = 0
                Next
            Next
            ' b selects the target multiple 30 * b, from 0 to 180.
            For b As Short = 0 To 6
                For j As Short = 1 To 12

                    If Deklar.pewu(j) And Deklar.s(j) < 1000.0# Then
                        For a As Short = 1 To 12
                            ' The double negation means the body runs only when pewu(a) is set and
                            ' s(a) is not 1000.
                            If Not (Not Deklar.pewu(a) Or Deklar.s(a) = 1000.0#) Then
                                ' In these two modes the a loop stops at the diagonal, so each
                                ' unordered pair is examined once, with a < j.
                                If (Deklar.horoskop = "pusty" Or Deklar.horoskop = "elekcja") And a = j Then Exit For
                                ' On the first step of the single-day run, records whether the
                                ' separation of (a, j), folded into 0..180, lies within orb of 30
                                ' * b. With orb 6 and separation 117, b = 4 gives the window [114,
                                ' 126), so pnoj becomes 5 and rnoj becomes -3. A later b
                                ' overwrites an earlier one where windows overlap.
                                If optDzień.Checked And i = 1 Then
                                    Deklar.t(a, j) = Deklar.s(j) - Deklar.s(a)
                                    If i = 1 Then
                                        Deklar.t(a, j) = Math.Abs(Deklar.t(a, j))
                                        If Deklar.t(a, j) > 180.0# Then Deklar.t(a, j) = 360.0# - Deklar.t(a, j)
                                        If Deklar.t(a, j) >= (30 * b) - Deklar.orb And Deklar.t(a, j) <
                                            (30 * b) + Deklar.orb Then
                                            pnoj(a, j) = b + 1 : rnoj(a, j) = Deklar.t(a, j) - (30 * b)
                                        End If
                                    End If
                                End If
                                ' t gets this step's difference, while u still holds the previous
                                ' step's value.
                                Deklar.t(j, a) = Deklar.s(j) - Deklar.s(a)
                                ' For b above 0, both values are wrapped into 0..360 with x - 360
                                ' * Int(x / 360), which also handles negatives: -30 becomes 330.
                                If b > 0 Then
                                    Deklar.tt(j, a) = Deklar.t(j, a) - (360.0# * Int(Deklar.t(j, a) / 360.0#))
                                    Deklar.uu(j, a) = Deklar.u(j, a) - (360.0# * Int(Deklar.u(j, a) / 360.0#))
                                    ' For targets 30 to 150, values above 180 are folded to 360 -
                                    ' x; Sign(b - 0.5) is +1 here because b is at least 1. For b =
                                    ' 6 no folding is done, and a jump of more than 60 skips the
                                    ' pair, so a wrap such as 359 to 1 is not taken as a crossing
                                    ' of 180.
                                    If b < 6 Then
                                        If Deklar.tt(j, a) > 180.0# Then Deklar.tt(j, a) =
                                            Math.Sign(b - 0.5) * (360.0# - Deklar.tt(j, a))
                                        If Deklar.uu(j, a) > 180.0# Then Deklar.uu(j, a) =
                                            Math.Sign(b - 0.5) * (360.0# - Deklar.uu(j, a))
                                    Else
                                        If Math.Abs(Deklar.uu(j, a) - Deklar.tt(j, a)) > 60.0# Then
                                            ' Label 2 sits on the Next of the a loop, so this
                                            ' moves on to the next a.
                                            GoTo 2
                                        End If
                                    End If
                                Else
                                    ' For b = 0 the raw signed differences are kept, so crossings
                                    ' show up as sign changes.
                                    Deklar.tt(j, a) = Deklar.t(j, a)
                                    Deklar.uu(j, a) = Deklar.u(j, a)
                                End If
                                ' Records a crossing when the previous and current values lie on
                                ' opposite sides of 30 * b. For b = 0, a sign change counts only
                                ' when the values are within 60 of each other, and same-sign
                                ' values at least 60 apart also count: u = -3, t = 4 is recorded,
                                ' and so is u = 355, t = 2.
                                If Not ((b > 0 And Math.Sign(Deklar.uu(j, a) - (30 * b)) = Math.Sign(Deklar.tt(j, a) - (30 * b))) _
                                Or (b = 0 And ((Math.Sign(Deklar.uu(j, a)) <> Math.Sign(Deklar.tt(j, a)) And
                                Math.Abs(Deklar.uu(j, a) - Deklar.tt(j, a)) > 60.0#) Or (Math.Sign(Deklar.uu(j, a)) = Math.Sign(Deklar.tt(j, a)) And
                                Math.Abs(Deklar.uu(j, a) - Deklar.tt(j, a)) < 60.0#)))) Then
                                    ' zet starts as the bucket count and is scaled by the
                                    ' interpolated fraction of the step at which the target was
                                    ' reached. With u - 30b = -2 and t - 30b = 6 the fraction is
                                    ' 2/8, so zet is 15 of 60 and h1 is 16.
                                    Deklar.zet = 60 + 35 * (Deklar.kw = 1)
                                    Deklar.zet = Deklar.zet * Math.Abs(Deklar.uu(j, a) - (30 * b)) /
                                (Math.Abs(Deklar.uu(j, a) - (30 * b)) + Math.Abs(Deklar.tt(j, a) - (30 * b)))
                                    ' Appends (j, a, b) to bucket h1. ha counts entries per bucket
                                    ' and licz counts all entries, so later buckets hold later
                                    ' crossings within the step.
                                    Deklar.h1 = Int(Deklar.zet) + 1 : Deklar.n1 = 0.0#
                                    Deklar.ha(Deklar.h1) += 1
                                    Deklar.av(Deklar.h1, Deklar.ha(Deklar.h1)) = j
                                    Deklar.ay(Deklar.h1, Deklar.ha(Deklar.h1)) = a
                                    Deklar.gr(Deklar.h1, Deklar.ha(Deklar.h1)) = b
                                    Deklar.licz += 1
                                End If
                            End If
2:                      Next
                    End If
                Next
            Next

            ' Walks the buckets in order, so entries are handled in the order their crossings
            ' occurred; h2 matches the bucket count used above.
            If Deklar.licz > 0 Then
                If Deklar.kw = 3 Then
                    Deklar.h2 = 60
                Else
                    Deklar.h2 = 25
                End If
                For r As Short = 1 To Deklar.h2
                    For j As Short = 1 To Deklar.ha(r)
                        ' Deklar.j and Deklar.l receive the two indices of the entry, and Deklar.k
                        ' receives its multiple index b.
                        Deklar.j = Deklar.av(r, j) : Deklar.l = Deklar.ay(r, j) : Deklar.k = Deklar.gr(r, j)
                        Deklar.lic += 1
                        ' With elekt 4, each entry is tested against the rule set chosen by
                        ' elekrok and syt. A match appends jd, j, l and k at position ele. In the
                        ' single-day run it also sets pep(l, j), so the last-step check skips that
                        ' pair, and sets elebad to 1; both statements belong to the same
                        ' single-line If.
                        If Deklar.elekt = 4 Then
                            If Deklar.elekrok = 2 Then
                                ' For elekrok 2, k must be 0, 2 or 4. syt 1 then takes the (l, j)
                                ' pairs (4,5), (2,4) and (1,2); syt 6 takes l 1 with j 7 or 8 when
                                ' k is above 0; syt 7 takes any entry with l 1 except k 0 with j
                                ' 10.
                                If (Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) AndAlso (Deklar.syt = 1 And (Deklar.l = 4 And
                                Deklar.j = 5 Or Deklar.l = 2 And Deklar.j = 4 Or Deklar.l = 1 And Deklar.j = 2) Or
                                (Deklar.syt = 6 And Deklar.k > 0 And Deklar.l = 1 And (Deklar.j = 7 Or
                                Deklar.j = 8) Or Deklar.syt = 7 And (Deklar.l = 1 And Not (Deklar.k = 0 And
                                Deklar.j = 10)))) Then
                                    Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                    Deklar.elc(Deklar.ele) = Deklar.j : Deklar.elep(Deklar.ele) = Deklar.l
                                    Deklar.elek(Deklar.ele) = Deklar.k
                                    If optDzień.Checked Then pep(Deklar.l, Deklar.j) = Deklar.k + 1 : elebad(Deklar.ele) = 1
                                End If
                            Else If Deklar.elekrok = 5 Then
                                ' For elekrok 5, either index must be 2 and k must be 3, 5 or 6.
                                If (Deklar.j = 2 Or Deklar.l = 2) And (Deklar.k = 3 Or Deklar.k = 5 Or Deklar.k = 6) Then
                                    Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                    Deklar.elc(Deklar.ele) = Deklar.j : Deklar.elep(Deklar.ele) = Deklar.l
                                    Deklar.elek(Deklar.ele) = Deklar.k
                                    If optDzień.Checked Then pep(Deklar.l, Deklar.j) = Deklar.k + 1 : elebad(Deklar.ele) = 1
                                End If
                            Else If Deklar.elekrok = 10 Then
                                ' For elekrok 10, k must be 2 or 4, or 0 when neither index is 10.
                                ' Indices above 8 are excluded under optTradycyjne, and 6 or 12
                                ' are excluded unless optPojedyncze is set. syt 1 then needs a
                                ' non-zero k and a listed pair, while syt 3 or above 4 rejects
                                ' only the listed k = 0 combinations.
                                If ((Deklar.k = 0 And Not ((Deklar.j = 10 Or Deklar.l = 10)) Or Deklar.k = 2 _
                                    Or Deklar.k = 4) And Not ((Deklar.j > 8 Or Deklar.l > 8) And optTradycyjne.Checked _
                                    Or (Deklar.j = 6 Or Deklar.l = 6 Or Deklar.j = 12 Or Deklar.l = 12) And
                                    Not (optPojedyncze.Checked))) AndAlso (Deklar.syt = 1 And Deklar.k <> 0 And
                                    ((Deklar.l = 1 And (Deklar.j = 8 And optTradycyjne.Checked Or Deklar.j = 9) Or
                                    Deklar.l = 2 And Deklar.j = 8 Or Deklar.l = 3 And (Deklar.j = 7 Or Deklar.j = 10) Or
                                    Deklar.l = 4 And (Deklar.j = 5 Or Deklar.j = 11) Or Deklar.l = 6 And Deklar.j = 10 Or
                                    Deklar.l = 11 And Deklar.j = 12)) Or (Deklar.syt = 3 Or Deklar.syt > 4) And
                                    Not ((Deklar.k = 0 And ((Deklar.j = 10 Or Deklar.l = 10 Or Deklar.l = 2 And Deklar.j = 9 Or
                                    (Deklar.j = 8 And (Deklar.l < 6 And Not (Deklar.l = 3))) Or
                                    (Deklar.j = 11 And (Deklar.l = 5 Or
                                    Deklar.l = 8 Or Deklar.l = 9))))))) Then
                                    Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                    Deklar.elc(Deklar.ele) = Deklar.j : Deklar.elep(Deklar.ele) = Deklar.l
                                    Deklar.elek(Deklar.ele) = Deklar.k
                                    If optDzień.Checked Then pep(Deklar.l, Deklar.j) = Deklar.k + 1 : elebad(Deklar.ele) = 1
                                End If
                            Else If Deklar.elekrok = 11 Then
                                If Deklar.syt = 1 Then
                                    ' For elekrok 11 with syt 1, an entry is taken when a
                                    ' difference involving index 8 is smaller in absolute value
                                    ' now than at the previous step, or when k is 0, 3 or 6 with j
                                    ' 9 and l below 3.
                                    If Math.Abs(Deklar.tt(8, Deklar.l)) < Math.Abs(Deklar.uu(8, Deklar.l)) Or
                                    Math.Abs(Deklar.tt(Deklar.j, 8)) < Math.Abs(Deklar.uu(Deklar.j, 8)) Or ((Deklar.k = 0 Or
                                    Deklar.k = 3 Or Deklar.k = 6) And Deklar.j = 9 And Deklar.l < 3) Then
                                        Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                        Deklar.elc(Deklar.ele) = Deklar.j : Deklar.elep(Deklar.ele) = Deklar.l
                                        Deklar.elek(Deklar.ele) = Deklar.k
                                        If optDzień.Checked Then pep(Deklar.l, Deklar.j) = Deklar.k + 1 : elebad(Deklar.ele) = 1
                                    End If
                                Else If Deklar.syt = 3 Then
                                    ' syt 3 applies the same k and index exclusions as elekrok 10;
                                    ' syt 7 below also requires 7 or pwo among the two indices.
                                    If (Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) And
                                    Not ((Deklar.j > 8 Or Deklar.l > 8) And optTradycyjne.Checked Or (Deklar.j = 6 Or
                                                                       Deklar.l = 6 Or Deklar.j = 12 Or Deklar.l = 12) And
                                                                       Not (optPojedyncze.Checked)) Then
                                        Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                        Deklar.elc(Deklar.ele) = Deklar.j : Deklar.elep(Deklar.ele) = Deklar.l
                                        Deklar.elek(Deklar.ele) = Deklar.k
                                        If optDzień.Checked Then pep(Deklar.l, Deklar.j) = Deklar.k + 1 : elebad(Deklar.ele) = 1
                                    End If
                                Else If Deklar.syt = 7 Then
                                    If (Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) And (Deklar.j = 7 Or
                                    Deklar.l = 7 Or Deklar.j = pwo Or Deklar.l = pwo) And Not ((Deklar.j > 8 Or
                                                  Deklar.l > 8) And optTradycyjne.Checked Or (Deklar.j = 6 Or
                                                  Deklar.l = 6 Or Deklar.j = 12 Or Deklar.l = 12) And Not (optPojedyncze.Checked)) _
                                      Then
                                        Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                        Deklar.elc(Deklar.ele) = Deklar.j : Deklar.elep(Deklar.ele) = Deklar.l
                                        Deklar.elek(Deklar.ele) = Deklar.k
                                        If optDzień.Checked Then pep(Deklar.l, Deklar.j) = Deklar.k + 1 : elebad(Deklar.ele) = 1
                                    End If
                                End If
                            End If
                        Else
                            ' jal comes from zet as the most recent recorded crossing left it: a
                            ' zet of 15.4 gives jal 14.
                            Deklar.jal = Int(Deklar.zet) - 1
                        End If
                        ' The first (1, 2) entry with k 0 or 6 in the elekt 2 pass overwrites ele
                        ' with jal, and stores k and l (which is 1) in kjał and ljał.
                        If Deklar.elekt = 2 And Deklar.ele = 0 And (Deklar.l = 1 And Deklar.j = 2) And (Deklar.k = 0 Or
                        Deklar.k = 6) Then
                            Deklar.ele = Deklar.jal : Deklar.kjał = Deklar.k : Deklar.ljał = Deklar.l
                        Else If Deklar.ljał = 1 And (Deklar.k = 0 Or Deklar.k = 6) And Not (Deklar.l = 1 And
                                Deklar.j = 2) Then
                            If Deklar.l = 2 Then Deklar.ljał = Deklar.j Else Deklar.ljał = Deklar.l
                            If Deklar.elekt = 2 Then
                                Deklar.elekt = 3 : Deklar.d -= 1 : Deklar.g = Deklar.gp + Deklar.jal
                                badg() : badd() : Deklar.yp = Deklar.y : Deklar.mp = Deklar.m : Deklar.dp = Deklar.d
                                Deklar.gp = Deklar.g : GoTo 1
                            Else If Deklar.elekt = 3 Then
                                GoTo 3
                            End If
                        End If
                    Next
                    ' lic and licz grow together across steps, so the walk stops once lic catches
                    ' up with licz.
                    If Deklar.lic = Deklar.licz Then Exit For
                Next
            End If

            ' Copies this step's differences into u so the next step compares against them; only
            ' rows with a usable j are copied.
            For j As Short = 1 To 12
                If Deklar.pewu(j) And Deklar.s(j) < 1000.0# Then
                    For a As Short = 1 To 12
                        Deklar.u(j, a) = Deklar.t(j, a)
                    Next
                End If
            Next
            ' The counters are cleared only when g and f are both 0.
            If Deklar.g = 0 And Deklar.f = 0 Then Deklar.licz = 0 : Deklar.lic = 0
            ' After the last single-day step, each usable pair j < b that was not appended during
            ' the walk is checked once more. Its current folded separation is matched against each
            ' multiple within orb, filling pbad and rbad, and a larger multiple overwrites a
            ' smaller one when windows overlap.
            If optDzień.Checked And i = Deklar.nk Then
                For b As Short = 1 To 12
                    If Deklar.pewu(b) And Deklar.s(b) < 1000.0# Then
                        For j As Short = 1 To b - 1
                            If Deklar.pewu(j) And Deklar.s(j) < 1000.0# AndAlso pep(j, b) = 0 Then
                                Deklar.t(j, b) = Deklar.s(b) - Deklar.s(j)
                                Deklar.t(j, b) = Math.Abs(Deklar.t(j, b))
                                If Deklar.t(j, b) > 180.0# Then Deklar.t(j, b) = 360.0# - Deklar.t(j, b)
                                For a As Short = 0 To 6
                                    If Deklar.t(j, b) >= (30 * a) - Deklar.orb And
                                    Deklar.t(j, b) < (30 * a) + Deklar.orb Then
                                        pbad(j, b) = a + 1 : rbad(j, b) = Deklar.t(j, b) - (30 * a)
                                    End If
                                Next
                                ' k comes from the first-step match when there is one; the
                                ' last-step match is used only otherwise.
                                If pnoj(j, b) > 0 Or pbad(j, b) > 0 Then
                                    If pnoj(j, b) > 0 Then
                                        Deklar.k = pnoj(j, b) - 1
                                    Else If pbad(j, b) > 0 Then
                                        Deklar.k = pbad(j, b) - 1
                                    End If
                                    ' These are the same rule sets as in the bucket walk, with b
                                    ' in the role of Deklar.j and j in the role of Deklar.l. Here
                                    ' the second branch of elekrok 10 uses syt above 2.
                                    If Deklar.elekrok = 2 Then
                                        If (Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) AndAlso (Deklar.syt = 1 And (j = 4 And
                                            b = 5 Or j = 2 And b = 4 Or j = 1 And b = 2) Or
                                            (Deklar.syt = 6 And Deklar.k > 0 And j = 1 And (b = 7 Or
                                            b = 8) Or Deklar.syt = 7 And (j = 1 And Not (Deklar.k = 0 And b = 10)))) Then
                                            Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                            Deklar.elc(Deklar.ele) = b : Deklar.elep(Deklar.ele) = j
                                            Deklar.elek(Deklar.ele) = Deklar.k
                                            ' elebad is -1 when a first-step match exists and the
                                            ' last-step match is either absent or farther from
                                            ' exact; for example, rnoj 1.5 with rbad -4 gives -1.
                                            ' Otherwise elebad is 1.
                                            If pnoj(j, b) > 0 And pbad(j, b) = 0 Or pnoj(j, b) > 0 And pbad(j, b) >
                                                0 And
                                            Math.Abs(rbad(j, b)) > Math.Abs(rnoj(j, b)) Then
                                                elebad(Deklar.ele) = -1
                                            Else
                                                elebad(Deklar.ele) = 1
                                            End If
                                        End If
                                    Else If Deklar.elekrok = 5 Then
                                        If (b = 2 Or j = 2) And (Deklar.k = 3 Or Deklar.k = 5 Or Deklar.k = 6) Then
                                            Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                            Deklar.elc(Deklar.ele) = b : Deklar.elep(Deklar.ele) = j
                                            Deklar.elek(Deklar.ele) = Deklar.k
                                            If pnoj(j, b) > 0 And pbad(j, b) = 0 Or pnoj(j, b) > 0 And pbad(j, b) >
                                                0 And
                                            Math.Abs(rbad(j, b)) > Math.Abs(rnoj(j, b)) Then
                                                elebad(Deklar.ele) = -1
                                            Else
                                                elebad(Deklar.ele) = 1
                                            End If
                                        End If
                                    Else If Deklar.elekrok = 10 Then
                                        If ((Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) _
                                           And Not ((b > 8 Or j > 8) And optTradycyjne.Checked Or (b = 6 Or j = 6 Or
                                           b = 12 Or j = 12) And Not (optPojedyncze.Checked))) AndAlso (Deklar.syt = 1 And
                                           Deklar.k <> 0 And ((j = 1 And (b = 8 And optTradycyjne.Checked Or
                                           b = 9) Or j = 2 And b = 8 Or j = 3 And (b = 7 Or
                                           b = 10) Or j = 4 And (b = 5 Or b = 11) Or
                                           j = 6 And b = 10 Or j = 11 And b = 12)) Or (Deklar.syt > 2 And
                                           Not (Deklar.k = 0 And ((b = 10 Or j = 10 Or (j = 2 And b = 9) Or (b = 8 And
                                           (j < 6 And Not (j = 3))) Or
                                           (b = 11 And (j = 5 Or j = 8 Or j = 9))))))) Then
                                            Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                            Deklar.elc(Deklar.ele) = b : Deklar.elep(Deklar.ele) = j
                                            Deklar.elek(Deklar.ele) = Deklar.k
                                            If pnoj(j, b) > 0 And pbad(j, b) = 0 Or pnoj(j, b) > 0 And pbad(j, b) >
                                                0 And
                                            Math.Abs(rbad(j, b)) > Math.Abs(rnoj(j, b)) Then
                                                elebad(Deklar.ele) = -1
                                            Else
                                                elebad(Deklar.ele) = 1
                                            End If
                                        End If
                                    Else If Deklar.elekrok = 11 Then
                                        If Deklar.syt = 1 Then
                                            ' Here the index-8 test compares last-step offsets
                                            ' from exact with first-step offsets, instead of
                                            ' comparing u with t.
                                            If Math.Abs(rbad(j, 8)) < Math.Abs(rnoj(j, 8)) Or Math.Abs(rbad(8, b)) <
                                           Math.Abs(rnoj(8, b)) Or ((Deklar.k = 0 Or
                                                                  Deklar.k = 3 Or Deklar.k = 6) And b = 9 And j < 3) Then
                                                Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                                Deklar.elc(Deklar.ele) = b : Deklar.elep(Deklar.ele) = j
                                                Deklar.elek(Deklar.ele) = Deklar.k
                                                If pnoj(j, b) > 0 And pbad(j, b) = 0 Or pnoj(j, b) > 0 And pbad(j, b) >
                                                    0 And
                                                    Math.Abs(rbad(j, b)) > Math.Abs(rnoj(j, b)) Then
                                                    elebad(Deklar.ele) = -1
                                                Else
                                                    elebad(Deklar.ele) = 1
                                                End If
                                            End If
                                        Else If Deklar.syt = 3 Then
                                            If (Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) And
                                           Not ((b > 8 Or j > 8) And optTradycyjne.Checked Or (b = 6 Or j = 6 Or
                                                                          b = 12 Or j = 12) And Not (optPojedyncze.Checked)) _
                                           Then
                                                Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                                Deklar.elc(Deklar.ele) = b : Deklar.elep(Deklar.ele) = j
                                                Deklar.elek(Deklar.ele) = Deklar.k
                                                If pnoj(j, b) > 0 And pbad(j, b) = 0 Or pnoj(j, b) > 0 And pbad(j, b) >
                                                    0 And
                                                    Math.Abs(rbad(j, b)) > Math.Abs(rnoj(j, b)) Then
                                                    elebad(Deklar.ele) = -1
                                                Else
                                                    elebad(Deklar.ele) = 1
                                                End If
                                            End If
                                        Else If Deklar.syt = 7 Then
                                            If (Deklar.k = 0 Or Deklar.k = 2 Or Deklar.k = 4) And (b = 7 Or
                                           j = 7 Or b = pwo Or j = pwo) And Not ((b > 8 Or j > 8
                                                                                 ) And optTradycyjne.Checked Or
                                                                                 (b = 6 Or j = 6 Or b = 12 Or
                                           j = 12) And Not (optPojedyncze.Checked)) Then
                                                Deklar.ele += 1 : Deklar.eld(Deklar.ele) = Deklar.jd
                                                Deklar.elc(Deklar.ele) = b : Deklar.elep(Deklar.ele) = j
                                                Deklar.elek(Deklar.ele) = Deklar.k
                                                If pnoj(j, b) > 0 And pbad(j, b) = 0 Or pnoj(j, b) > 0 And pbad(j, b) >
                                                    0 And
                                                    Math.Abs(rbad(j, b)) > Math.Abs(rnoj(j, b)) Then
                                                    elebad(Deklar.ele) = -1
                                                Else
                                                    elebad(Deklar.ele) = 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next
3:
    End Sub
End Class
