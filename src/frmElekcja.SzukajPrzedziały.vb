' Computes time intervals, stored as day values in elc and eld, inside the window from jdpam to
' jd3, using shared form-level arrays and counters. SzukajRetroZgrubnie steps one day at a time
' for a single body and records the day offsets where its ka flag turns on and off.
' SzukajRetroDokładnie expects elc and eld to hold such offsets: it makes them absolute, refines
' each with badajRetro, clips them to the window and compacts the list. SzukajPrzedziały narrows
' the existing intervals with konplan searches. It then finds body pairs whose separation at
' either window end is near 0, 60, 90, 120, 150 or 180 degrees, filters them by elekrok and syt,
' and appends an interval for each pair kept.
Imports System.Math

Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    Private elebad() As Short

#Region "Sekcja kodu, która kopiujemy do frmElekcja.vb"

    ''' <summary>
    ''' Works in three passes: it narrows intervals 1..ele, collects new candidate aspects after
    ''' them in the arrays, then turns each candidate into an interval appended at ele.
    ''' </summary>
    Private Sub SzukajPrzedziały()
        Dim i, j As Short
        Dim etap, pl1, pl2 As Short
        'Przeszukujemy przedziały od 1 do ele.
        For i = 1 To ele
            ekon = 1 : aspefem = True
            nr = 0
            ' Here elep(i) and elc(i) are read as the two body indices; elc(i) is overwritten with
            ' a day value further down.
            kszu = elep(i) : lszu = elc(i)
            ld = elek(i) + 1
            jd = eld(i) - 1
            ' The Else belongs to the inner If, so ebad becomes 1 only for "pusty" with optDzień
            ' unchecked; in every other case it keeps its previous value.
            If horoskop = "pusty" Then If optDzień.Checked = True Then ebad = elebad(i) Else ebad = 1
            konplan("konplahor")
            ' An s value of 1000 marks a body to skip (the aspect scan below also ignores it); jd
            ' is then forced to 6000000.
            If s(kszu) = 1000 Or s(lszu) = 1000 Then jd = 6000000
            zet0 = jd
            ' Clamps the result into the window: jd at or below jdpam gives jdpam, and jd at or
            ' above jd3 gives jd3.
            If jd > jdpam And jd < jd3 Then eld(i) = jd Else If jd <= jdpam Then eld(i) = jdpam Else If jd >= jd3 Then eld(i) = jd3
            'Szukamy pozycji retro .
            ekon = 1 : ebad = 1 : nr = 1 - (janek > 0)
            ' nr on the line above uses True = -1, so it becomes 2 when janek > 0 and 1 otherwise;
            ' janek still holds the value from the previous search.
            If horoskop = "horarna" Then jd = jdpam - 1 Else jd = zet0 - 1
            konplan("konplahor")
            If s(kszu) = 1000 Or s(lszu) = 1000 Then jd = 6000000
            ' janek is the signed distance of the new result from zet0; the "pusty" branch mirrors
            ' it on the other side of zet0.
            janek = jd - zet0
            If jd > jdpam And jd < jd3 Then elc(i) = jd Else If jd <= jdpam Then elc(i) = jdpam Else If jd >= jd3 Then elc(i) = jd3
            ' Swaps 1 and 2, so the third search runs with the opposite nr.
            nr = 3 - nr
            ebad = 1
            If horoskop = "pusty" Then
                jd = zet0 - janek - 1
                konplan("konplahor")
                If jd > jdpam And jd < jd3 Then eld(i) = jd Else If jd <= jdpam Then eld(i) = jdpam Else If jd >= jd3 Then eld(i) = jd3
                ' Makes sure the start is not after the end.
                If elc(i) > eld(i) Then swap(elc(i), eld(i))
            End If
            ' ld = 4 means elek(i) = 3. The matching elf entry can only push eld(i) later (capped
            ' at jd3) and elc(i) earlier (floored at jdpam).
            If elekrok = 5 And ld = 4 Then
                jd = eld(i)
                If unic = 1 Then Call dete()
                datakal(5)
                For j = 1 To elf
                    If elfa(j) = d And jd < elfb(j) Then
                        g = 24 : f = 0 : zmiana = "n"
                        Call SprawdzStrefe(1)
                        Call datajul() : Call uni() : Call gdwa()
                        If jd > eld(i) Then If jd < jd3 Then eld(i) = jd Else eld(i) = jd3
                        jd = elc(i)
                        If unic = 1 Then Call dete()
                        datakal(5)
                        g = 0 : f = 0
                        Call datajul() : Call uni() : Call gdwa()
                        If jd < elc(i) Then
                            If jd > jdpam Then elc(i) = jd Else elc(i) = jdpam
                        End If
                        Exit For
                    End If
                Next
            End If
            elcprim(i) = lszu : eldprim(i) = kszu
        Next
        ' Pass 1 below takes jd = jdpam and fills uu; pass 2 takes jd = jd3 and fills tt. lp
        ' counts the new candidates.
        lp = 0 : aspefem = True
        For etap = 1 To 2
            If etap = 1 Then jd = jdpam Else If etap = 2 Then jd = jd3
            pozycje("pozy")
            For pl1 = 1 To 12
                If s(pl1) < 1000 Then
                    For pl2 = 1 To 12
                        If s(pl2) < 1000 Then
                            t(pl1, pl2) = Abs(s(pl1) - s(pl2))
                            ' Folds the separation into 0..180; for example, 350 and 10 give 340,
                            ' which becomes 20.
                            If t(pl1, pl2) > 180 Then t(pl1, pl2) = 360 - t(pl1, pl2)
                            If etap = 1 Then uu(pl1, pl2) = t(pl1, pl2) Else tt(pl1, pl2) = t(pl1, pl2)
                        End If
                    Next
                End If
            Next
            For pl1 = 1 To 12
                If s(pl1) < 1000 Then
                    For pl2 = 1 To pl1 - 1
                        If s(pl2) < 1000 Then
                            ' A floored modulo that works for negative differences too: -30 -
                            ' 360*Int(-30/360) = -30 + 360 = 330, which the next line folds to 30.
                            zet = s(pl2) - s(pl1) - 360 * Int((s(pl2) - s(pl1)) / 360)
                            If zet > 180 Then zet = 360 - zet
                            ' Conjunction uses a fixed width of 2, not orb. If orb windows
                            ' overlap, the first matching branch wins. k = 1 means no aspect; for
                            ' k = 2..6 the exact angle is 30*k.
                            If zet < 2 Then
                                k = 0
                            ElseIf zet > 60 - orb And zet < 60 + orb Then
                                k = 2
                            ElseIf zet > 90 - orb And zet < 90 + orb Then
                                k = 3
                            ElseIf zet > 120 - orb And zet < 120 + orb Then
                                k = 4
                            ElseIf zet > 150 - orb And zet < 150 + orb Then
                                k = 5
                            ElseIf zet > 180 - orb Then
                                k = 6
                            Else
                                k = 1
                            End If
                            ' In the tests below, And binds tighter than Or. The repeated Not(...)
                            ' clause rejects a pair when either body is above 8 and optTradycyjne
                            ' is checked, or when either is 6 or 12 and optPojedyncze is
                            ' unchecked.
                            jest = 0
                            If k <> 1 Then
                                If elekrok = 2 Then
                                    If k = 0 Or k = 2 Or k = 4 Then
                                        If (syt = 1 And (pl2 = 4 And pl1 = 5 Or pl2 = 2 And pl1 = 4 Or pl2 = 1 And pl1 = 2)) Or (syt = 2 And Not ((pl1 > 8 Or pl2 > 8) And optTradycyjne.Checked Or (pl1 = 6 Or pl2 = 6 Or pl1 = 12 Or pl2 = 12) And Not optPojedyncze.Checked)) Or (syt = 6 And (k = 2 Or k = 4) And pl2 = 1 And (pl1 = 7 Or pl1 = 8)) Or (syt = 7 And (pl2 = 1 And Not (k = 0 And pl1 = 10))) Then
                                            'Zaznaczamy, że aspekt jest dopuszczalny.
                                            jest = 1
                                        End If
                                    End If
                                ElseIf elekrok = 5 Then
                                    'Aspekty 90°, 150° i 180°.
                                    If (pl1 = 2 Or pl2 = 2) And (k = 3 Or k = 5 Or k = 6) Then jest = 1
                                ElseIf elekrok = 10 Then
                                    If (k = 0 And pl1 <> 10 And pl2 <> 10 Or k = 2 Or k = 4) And Not ((pl1 > 8 Or pl2 > 8) And optTradycyjne.Checked Or (pl1 = 6 Or pl2 = 6 Or pl1 = 12 Or pl2 = 12) And Not optPojedyncze.Checked) Then
                                        If syt = 1 And k <> 0 And (pl2 = 1 And (pl1 = 8 And optTradycyjne.Checked Or pl1 = 9) Or pl2 = 2 And pl1 = 8 Or pl2 = 3 And (pl1 = 7 Or pl1 = 10) Or pl2 = 4 And (pl1 = 5 Or pl1 = 11) Or pl2 = 6 And pl1 = 10 Or pl2 = 11 And pl1 = 12) Or (syt = 3 Or syt > 4) And Not (k = 0 And (pl1 = 10 Or pl2 = 10 Or pl2 = 2 And pl1 = 9 Or pl1 = 8 And (pl2 < 6 And pl2 <> 3) Or pl1 = 11 And (pl2 = 5 Or pl2 = 8 Or pl2 = 9))) Then jest = 1
                                    End If

                                ElseIf elekrok = 11 Then
                                    If syt = 1 Then
                                        ' Accepts a pair when either body's separation from body 8
                                        ' is smaller at jd3 than at jdpam, or when it is a 0, 90
                                        ' or 180 aspect of body 9 with body 1 or 2.
                                        If Abs(tt(8, pl2)) < Abs(uu(8, pl2)) Or Abs(tt(pl1, 8)) < Abs(uu(pl1, 8)) Or (k = 0 Or k = 3 Or k = 6) And pl1 = 9 And pl2 < 3 Then jest = 1
                                    ElseIf syt = 3 Then
                                        If (k = 0 Or k = 2 Or k = 4) And Not ((pl1 > 8 Or pl2 > 8) And optTradycyjne.Checked Or (pl1 = 6 Or pl2 = 6 Or pl1 = 12 Or pl2 = 12) And Not optPojedyncze.Checked) Then jest = 1
                                    ElseIf syt = 7 Then
                                        If (k = 0 Or k = 2 Or k = 4) And (pl1 = 7 Or pl2 = 7 Or pl1 = pwo Or pl2 = pwo) And Not ((pl1 > 8 Or pl2 > 8) And optTradycyjne.Checked Or (pl1 = 6 Or pl2 = 6 Or pl1 = 12 Or pl2 = 12) And Not optPojedyncze.Checked) Then jest = 1
                                    End If
                                End If
                                If jest = 1 Then
                                    'Poniżej szukamy, czy aspekt jest już w tablicy aspektów.
                                    For j = 1 To ele + lp
                                        ' Skips a (k, pl1, pl2) already present among the original
                                        ' intervals or among candidates added earlier, including
                                        ' those found in pass 1.
                                        If k = elek(j) And pl1 = elcprim(j) And pl2 = eldprim(j) Then GoTo nast2
                                    Next
                                    'A teraz dopisujemy aspekt do tablicy aspektów.
                                    lp = lp + 1 : elep(ele + lp) = etap
                                    elek(ele + lp) = k : elcprim(ele + lp) = pl1
                                    eldprim(ele + lp) = pl2
                                End If
                            End If
                        End If
nast2:
                    Next
                End If
            Next
        Next
        'Badamy przesunięcia we wszystkich aspektach.
        lk = ele : aspefem = True
        ' Candidates sit at lk+1..lk+lp. ele grows by at most one per loop, so a new interval
        ' lands at an index no higher than lk+i. It can only overwrite the candidate just read,
        ' never one still waiting.
        For i = 1 To lp
            kszu = elcprim(lk + i) : lszu = eldprim(lk + i)
            ld = elek(lk + i) + 1
            ' Distance from the exact angle at each end; for example, uu = 55 with k = 2 gives |55
            ' - 60| = 5.
            ele1 = Abs(uu(kszu, lszu) - 30 * elek(lk + i))
            ele2 = Abs(tt(kszu, lszu) - 30 * elek(lk + i))
            ebad = 1 : ekon = 1 : nr = 0
            ' The search starts from the end opposite to the one where the aspect was found.
            If elep(lk + i) = 1 Then jd = jd3 Else jd = jdpam
            konplan("konplahor")
            j2 = jd
            ekon = 1
            ebad = 1
            nr = 1 - (janek > 0)
            j1 = j2 - 1
            konplan("konplahor") : j1 = jd
            janek = j1 - j2
            ekon = 1
            ebad = 1
            nr = 3 - nr
            jd = j2 - janek - 1
            konplan("konplahor")
            ' A pass-1 aspect holds at jdpam, so its interval starts at jdpam. jd is tried as the
            ' end first, then j1. If the two results lie on opposite sides of the window, the
            ' whole window is used; otherwise nothing is added.
            If elep(lk + i) = 1 Then
                If jd <= jd3 And jd > jdpam Then
                    ele = ele + 1
                    elc(ele) = jdpam : eld(ele) = jd
                    elcprim(ele) = kszu : eldprim(ele) = lszu
                ElseIf j1 <= jd3 And j1 > jdpam Then
                    ele = ele + 1
                    elc(ele) = jdpam : eld(ele) = j1
                    elcprim(ele) = kszu : eldprim(ele) = lszu
                ElseIf (jd > jd3 And j1 < jdpam) Or (j1 > jd3 And jd < jdpam) Then
                    ele = ele + 1
                    elc(ele) = jdpam : eld(ele) = jd3
                    elcprim(ele) = kszu : eldprim(ele) = lszu
                End If
            ElseIf elep(lk + i) = 2 Then
                ' The mirror case: the aspect holds at jd3, so the interval ends at jd3.
                If jd < jd3 And jd >= jdpam Then
                    ele = ele + 1
                    elc(ele) = jd : eld(ele) = jd3
                    elcprim(ele) = kszu : eldprim(ele) = lszu
                ElseIf j1 < jd3 And j1 >= jdpam Then
                    ele = ele + 1
                    elc(ele) = j1 : eld(ele) = jd3
                    elcprim(ele) = kszu : eldprim(ele) = lszu
                ElseIf (jd > jd3 And j1 < jdpam) Or (j1 > jd3 And jd < jdpam) Then
                    ele = ele + 1
                    elc(ele) = jdpam : eld(ele) = jd3
                    elcprim(ele) = kszu : eldprim(ele) = lszu
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pairs the i-th start with the i-th end by index.
    ''' </summary>
    Private Sub SzukajRetroDokładnie()
        Dim i, j As Short
        'Tworzymy przedziały dokładnych przejść przez 0 w planetach retrogradujących.
        For j = 1 To jk : elc(j) = jdpam + elc(j) : Next
        For i = 1 To jk
            k2 = 0 : jd = elc(i)
            If jd > jdpam Then
                ' badajRetro runs with k2 = 0 for starts and k2 = 1 for ends, beginning two days
                ' before the rough value and leaving its result in jd.
                jd = jd - 2 : Call badajRetro() : elc(i) = jd
            End If
        Next
        For j = 1 To lk
            k2 = 1 : eld(j) = jdpam + eld(j) : jd = eld(j) - 2
            Call badajRetro() : eld(j) = jd
        Next
        For i = 1 To jk
            ' An interval with no matching end, or with an end outside the window, has its end
            ' cleared.
            If i > lk Or eld(i) <= jdpam Or eld(i) >= jd3 Then
                eld(i) = 0
                ' A start is dropped (set to 0) when it lies at or after jd3, or at or before
                ' jdpam with elcprim 0. A start before jdpam with elcprim 1 is clamped to jdpam.
                If elc(i) <= jdpam And elcprim(i) = 0 And eld(i) = 0 Or elc(i) >= jd3 Then
                    elc(i) = 0
                ElseIf elc(i) < jdpam And elcprim(i) = 1 Then
                    elc(i) = jdpam
                End If
            End If
        Next
        ele = jk
        For i = 1 To ele
            ' A remaining start with no end stays open to jd3.
            If elc(i) > 0 And eld(i) = 0 Then
                eld(i) = jd3
            ElseIf elc(i) = 0 And i <= jk Then
                ' Shifts the later entries down over a dropped one. The i <= jk test stops the
                ' loop at the shrunken count, because the For bound ele was fixed when the loop
                ' began.
                For j = i To jk - 1
                    elc(j) = elc(j + 1) : eld(j) = eld(j + 1)
                Next
                jk = jk - 1
                ' Re-examines the entry that has just moved into slot i.
                i = i - 1
            End If
        Next
        ele = jk
    End Sub

    ''' <summary>
    ''' Assumes jd holds the first day on entry and advances it by one each step, over dni + 2
    ''' steps.
    ''' </summary>
    Private Sub SzukajRetroZgrubnie(ByVal h1 As Short)
        Dim a As Integer, b(12) As Integer
        For a = 0 To dni + 1
            pozycjeTab("pozy")
            If ka(h1) = 2 Then
                ' True is -1, so this gives 1 when s(h1) < w(h1) and 0 otherwise.
                ka(h1) = -(s(h1) < w(h1))
                ' A gap of more than 60 reverses the result; for example, w = 359 and s = 1 first
                ' give 1, and the gap of 358 turns it into 0.
                If Abs(w(h1) - s(h1)) > 60 Then ka(h1) = 1 - ka(h1)
            End If
            If a = 0 Then
                lj = 0
                ' A body already flagged on day 0 opens an interval at offset 0.
                If ka(h1) = 1 Then jk = jk + 1 : elc(jk) = 0
            End If
            If a > 0 Then
                ' Stores the flag seen on the first day after the latest interval opened;
                ' SzukajRetroDokładnie reads it as elcprim.
                If lj <> jk Then elcprim(jk) = ka(h1) : lj = jk
                ' A change from 0 to 1 opens a start at offset a, and a change from 1 to 0 records
                ' an end; day 0 is only compared against later days.
                If ka(h1) <> b(h1) Then
                    If b(h1) = 0 Then
                        jk = jk + 1 : elc(jk) = a
                    ElseIf b(h1) = 1 Then
                        lk = lk + 1 : eld(lk) = a
                    End If
                End If
            End If
            b(h1) = ka(h1) : jd = jd + 1
        Next
    End Sub

#End Region

End Class
