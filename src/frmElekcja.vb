' Searches a date interval for electional periods and prints them. badajAplikacyjnosc samples the
' orb between positions s(s1) and s(p1), measured against an aspect of 30·k degrees, across
' elc(ele)..eld(ele). It keeps the stretches where the orb is shrinking, refines their edges from
' daily to hourly to minute steps, and writes them back to elc/eld or appends them to elep/elek.
' badajDomki then takes entry lk of elep/elek and tests whether x(2), x(3) or x(10) fall in 30°
' bands chosen by ipoz and the option buttons. It narrows or drops the entry and lists the kept
' dates in txtKolko. Both methods communicate through shared arrays and counters such as lp, lk,
' lek, n0 and jd rather than through return values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    Private chk(11) As Short
    Private pad(12) As Double
    Private blok As Byte

    Friend WithEvents cmdZaznaczenia As System.Windows.Forms.Button

    ''' <summary>
    ''' Window flag shared across badajAplikacyjnosc's passes: 1 while a falling-orb stretch is
    ''' open, 0 otherwise; it carries over from the check at elc into the main scan, so a stretch
    ''' already falling at elc is not opened a second time.
    ''' </summary>
    Dim jest As Short

    ''' <summary>
    ''' Finds the stretches inside elc(ele)..eld(ele) where the orb |separation − 30·k| keeps
    ''' falling; i, j and k are copied and reassigned at the end, and only k enters the arithmetic;
    ''' every sample calls pozycjeTab and then reads s(s1) and s(p1).
    ''' </summary>
    Private Sub badajAplikacyjnosc(ByVal i As Short, ByVal j As Short, ByVal k As Short)

        Dim p, r, q, s1, p1, w2, y As Short, rozpoczP(3), przerwP(3) As Double
        p = i
        r = j
        q = k

        ' pewu(1..17) is cleared, and then only the two indexes being compared are flagged True.
        For y = 1 To 17
            pewu(y) = False
        Next y

        s1 = elcprim(ele)
        pewu(s1) = True
        p1 = eldprim(ele)
        pewu(p1) = True
        ' j1 and j2 both start at elc(ele); badajDomki later compares entry bounds against j1.
        j1 = elc(ele)
        j2 = elc(ele)
        y = 0
        wyraz = ""
        Dim tyk, tyka2 As Double

        ' The loop runs only twice: at elc − 1/1440 and at elc − (1/1440 − 1/1441), a hair before
        ' elc; the first sample fills u and the second fills t, so comparing them tells whether
        ' the orb was already falling on entry.
        For tyk = elc(ele) - 1.0# / (60.0# * 24.0#) To elc(ele) Step 1.0# / 1441.0#

            pozycjeTab("pozy")
            'w polu elcprim(ele) i eldprim(ele) mamy pewne wartości w przeciwnym razie 

            If tyk = elc(ele) - 1.0# / (60.0# * 24.0#) Then
                ' The separation is folded to 0..180, then measured from the aspect angle 30·k;
                ' e.g. s=250 and 10 give 240, folded to 120, and with k=4 the orb is 0.
                u(s1, p1) = Math.Abs(s(s1) - s(p1))
                If u(s1, p1) > 180.0# Then u(s1, p1) = 360.0# - u(s1, p1)
                u(s1, p1) = Math.Abs(u(s1, p1) - 30 * k)
            Else
                t(s1, p1) = s(s1) - s(p1)
                ' The difference is first reduced to 0..360 with Int, so a difference of −30
                ' becomes 330 before folding back to 30.
                t(s1, p1) = t(s1, p1) - 360.0# * Int(t(s1, p1) / 360.0#)
                If t(s1, p1) > 180.0# Then t(s1, p1) = 360.0# - t(s1, p1)
                t(s1, p1) = Math.Abs(t(s1, p1) - 30 * k)
            End If
        Next tyk
        'tutaj chcemy wyłowić czy się aspekt zaczął znajdować przed datą

        'tutaj zakładamy, że aspekt może się przewalić w przedziale doby
        If t(s1, p1) < u(s1, p1) Then
            ' An orb already falling at entry opens window 1 at elc itself.
            jest = 1
            y = y + 1
            rozpoczP(y) = elc(ele)
        Else
            jest = 0
        End If
        ' u always holds the previous sample's orb for the next comparison.
        u(s1, p1) = t(s1, p1)

        Dim stepis, a As Double

        ' The step depends on the interval length in days: over one day it is 1 day, over one hour
        ' it is 1 hour, otherwise 1 minute; e.g. an interval of 0.5 day is scanned hourly.
        If eld(ele) - elc(ele) > 1 Then
            stepis = 1
        ElseIf eld(ele) - elc(ele) > 1 / 24.0# Then
            stepis = 1 / 24.0#
        Else
            stepis = 1 / (60.0# * 24.0#)
        End If

        ' The scan runs one step past eld, so a window still open at eld can be seen closing.
        For tyka2 = elc(ele) To eld(ele) + stepis Step stepis

            pozycjeTab("pozy")
            t(s1, p1) = s(s1) - s(p1)
            t(s1, p1) = t(s1, p1) - 360.0# * Int(t(s1, p1) / 360.0#)
            If t(s1, p1) > 180.0# Then t(s1, p1) = 360.0# - t(s1, p1)
            t(s1, p1) = Math.Abs(t(s1, p1) - 30 * k)
            ' A window opens when the orb drops below the previous sample and closes when it stops
            ' dropping. The arrays are enlarged when a window past their last index opens.
            If t(s1, p1) < u(s1, p1) And jest = 0 Then
                jest = 1
                y = y + 1
                If y > UBound(rozpoczP) Then
                    ReDim Preserve rozpoczP(y)
                    ReDim Preserve przerwP(y)
                End If
                rozpoczP(y) = tyka2
            ElseIf t(s1, p1) >= u(s1, p1) And jest = 1 Then
                jest = 0
                ' A window closes at the first sample where the orb no longer falls.
                przerwP(y) = tyka2
            End If

            u(s1, p1) = t(s1, p1)

        Next tyka2


        ' With no falling stretch, the interval collapses to zero length and the routine leaves
        ' before any refinement.
        If y = 0 Then
            eld(ele) = elc(ele)
            Exit Sub
        End If

        ' A last window that is still open, or a jd beyond eld, ends at eld.
        If jest = 1 Or jd > eld(ele) Then przerwP(y) = eld(ele)
        ' A single window that spans the whole interval needs neither edge refinement nor
        ' write-back.
        If Not (y = 1 And rozpoczP(y) = elc(ele) And przerwP(y) = eld(ele)) Then

            ' After a daily scan only, each edge is searched again hourly, from one day before it
            ' to one hour after it.
            If stepis = 1 Then

                For w2 = 1 To y

                    ' Edges equal to elc, or to eld below, are interval limits rather than turning
                    ' points, and are left alone.
                    If rozpoczP(w2) > elc(ele) Then

                        For a = rozpoczP(w2) - 1 To rozpoczP(w2) + 1 / 24.0# Step 1 / 24.0#

                            pozycjeTab("pozy")
                            'w polu elcprim(ele) i eldprim(ele) mamy pewne wartości w przeciwnym razie 
                            t(s1, p1) = s(s1) - s(p1)
                            t(s1, p1) = t(s1, p1) - 360.0# * Int(t(s1, p1) / 360.0#)
                            If t(s1, p1) > 180.0# Then t(s1, p1) = 360.0# - t(s1, p1)
                            t(s1, p1) = Math.Abs(t(s1, p1) - 30 * k)
                            ' Only samples later than the current start count, so the start can
                            ' only move forward, to the first later sample where the orb still
                            ' falls.
                            If t(s1, p1) < u(s1, p1) And a > rozpoczP(w2) Then
                                rozpoczP(w2) = a
                                Exit For
                            End If
                            u(s1, p1) = t(s1, p1)
                        Next a
                    End If

                    If przerwP(w2) < eld(ele) Then

                        For a = przerwP(w2) - 1 To przerwP(w2) + 1 / 24.0# Step 1 / 24.0#

                            pozycjeTab("pozy")
                            'w polu elcprim(ele) i eldprim(ele) mamy pewne wartości w przeciwnym razie 
                            t(s1, p1) = s(s1) - s(p1)
                            t(s1, p1) = t(s1, p1) - 360.0# * Int(t(s1, p1) / 360.0#)
                            If t(s1, p1) > 180.0# Then t(s1, p1) = 360.0# - t(s1, p1)
                            t(s1, p1) = Math.Abs(t(s1, p1) - 30 * k)
                            ' The end moves back to the first earlier sample at which the orb rose
                            ' above the previous one.
                            If t(s1, p1) > u(s1, p1) And a < przerwP(w2) Then
                                przerwP(w2) = a
                                Exit For
                            End If
                            u(s1, p1) = t(s1, p1)
                        Next a
                    End If

                Next w2
            End If

            ' Daily and hourly scans both get a minute-level pass over the hour before each edge;
            ' this pass starts from the edges already refined above.
            If stepis > 1 / 1440.0# Then ' przeszukiwanie po 1/24 jest po to, by znaleźć 

                For w2 = 1 To y

                    If rozpoczP(w2) > elc(ele) Then

                        For a = rozpoczP(w2) - 1 / 24.0# To rozpoczP(w2) + 1 / 1440.0# Step 1 / 1440.0#

                            pozycjeTab("pozy")
                            'w polu elcprim(ele) i eldprim(ele) mamy pewne wartości w przeciwnym razie 
                            t(s1, p1) = s(s1) - s(p1)
                            t(s1, p1) = t(s1, p1) - 360.0# * Int(t(s1, p1) / 360.0#)
                            If t(s1, p1) > 180.0# Then t(s1, p1) = 360.0# - t(s1, p1)
                            t(s1, p1) = Math.Abs(t(s1, p1) - 30 * k)
                            If t(s1, p1) < u(s1, p1) And a > rozpoczP(w2) Then
                                rozpoczP(w2) = a
                                Exit For
                            End If
                            u(s1, p1) = t(s1, p1)
                        Next a
                    End If

                    If przerwP(w2) < eld(ele) Then

                        For a = przerwP(w2) - 1 / 24.0# To przerwP(w2) + 1 / 1440.0# Step 1 / 1440.0#

                            pozycjeTab("pozy")
                            'w polu elcprim(ele) i eldprim(ele) mamy pewne wartości w przeciwnym razie 
                            t(s1, p1) = s(s1) - s(p1)
                            t(s1, p1) = t(s1, p1) - 360.0# * Int(t(s1, p1) / 360.0#)
                            If t(s1, p1) > 180.0# Then t(s1, p1) = 360.0# - t(s1, p1)
                            t(s1, p1) = Math.Abs(t(s1, p1) - 30 * k)
                            If t(s1, p1) > u(s1, p1) And a < przerwP(w2) Then
                                przerwP(w2) = a
                                Exit For
                            End If
                            u(s1, p1) = t(s1, p1)
                        Next a
                    End If

                Next w2

            End If

            ' A single window replaces the bounds of entry ele.
            If y = 1 Then
                elc(ele) = rozpoczP(y)
                eld(ele) = przerwP(y)
            End If

            ' Windows 2..y become new entries appended after lp in elep/elek, each tagged with the
            ' same elcprim/eldprim pair.
            If y > 1 Then
                For w2 = 2 To y
                    lp = lp + 1
                    elep(lp) = rozpoczP(w2)
                    elek(lp) = przerwP(w2)
                    elceprim(lp) = elcprim(ele)
                    eldeprim(lp) = eldprim(ele)
                Next w2
            End If
        End If

        i = p
        j = r
        k = q
    End Sub
    ''' <summary>
    ''' Checks entry lk of elep/elek against a band rule and narrows, keeps or drops it; dropping
    ''' means decrementing lk. With n0=1 on entry it evaluates twice, first at the caller's jd and
    ''' then at elep(lk); with n0=0 it evaluates only at elep(lk). n0 is left at 1.
    ''' </summary>
    Private Sub badajDomki()
        Dim wdom3, ele1A As Double
        ele2 = 0
        Do
            ' n0=0 marks the pass taken at the entry's start, so jd moves to elep(lk) and is
            ' converted with datakal(4) before ObliczDomy.
            If n0 = 0 Then
                jd = elep(lk)
                If unic = 1 Then dete()
                datakal(4)
            End If
            ObliczDomy()
            ' Outside syt=4, an entry ending before j1 is dropped, and one straddling j1 is
            ' clipped to start at j1.
            If syt = 4 Then
                domy("anelek")
            Else

                If elep(lk) < j1 Then
                    If elek(lk) < j1 Then
                        lk = lk - 1
                        Exit Sub
                    Else
                        elep(lk) = j1
                    End If
                End If

            End If

            ' ele1 records which value lies in the band for ipoz: 2 or 3 for x(2)/x(3) under
            ' syt=4, where x(2) wins when both do; 1 for x(10) under syt=6; 0 for none.
            ele1 = 0
            If syt = 4 Then
                If ipoz = 1 Then
                    If x(2) >= 120.0# And x(2) < 150.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 120.0# And x(3) < 150.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 2 Then
                    If x(2) >= 90.0# And x(2) < 120.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 90.0# And x(3) < 120.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 3 Then
                    ' And binds tighter than Or, so this reads as 60..90, or 150..180 only when
                    ' optPojedyncze is unchecked.
                    If (x(2) >= 60.0# And x(2) < 90.0# Or x(2) >= 150.0# And x(2) < 180.0# And optPojedyncze.Checked = False) Then
                        ele1 = 2
                    ElseIf (x(3) >= 60.0# And x(3) < 90.0# Or x(3) >= 150.0# And x(3) < 180.0# And optPojedyncze.Checked = False) Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 4 Then
                    If (x(2) >= 30.0# And x(2) < 60.0# And optPojedyncze.Checked = False Or x(2) >= 180.0# And x(2) < 210.0#) Then
                        ele1 = 2
                    ElseIf (x(3) >= 30.0# And x(3) < 60.0# And optPojedyncze.Checked = False Or x(3) >= 180.0# And x(3) < 210.0#) Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 5 Then
                    If (x(2) < 30.0# Or x(2) >= 210.0# And x(2) < 240.0# And optTradycyjne.Checked = True) Then
                        ele1 = 2
                    ElseIf (x(3) < 30.0# Or x(3) >= 210.0# And x(3) < 240.0# And optTradycyjne.Checked = True) Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 6 And optPojedyncze.Checked = True Then
                    If x(2) >= 150.0# And x(2) < 180.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 150.0# And x(3) < 180.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 7 Then
                    If (x(2) >= 240.0# And x(2) < 270.0# Or x(2) >= 330.0# And optTradycyjne.Checked = True) Then
                        ele1 = 2
                    ElseIf (x(3) >= 240.0# And x(3) < 270.0# Or x(3) >= 330.0# And optTradycyjne.Checked = True) Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 8 Then
                    ' CShort(True) is −1, so the upper bound is 330 when optTradycyjne is checked
                    ' and 300 when it is not.
                    If x(2) >= 270.0# And x(2) < (300 - 30 * CShort(optTradycyjne.Checked)) Then
                        ele1 = 2
                    ElseIf x(3) >= 270.0# And x(3) < (300 - 30 * CShort(optTradycyjne.Checked)) Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 9 And optTradycyjne.Checked = False Then
                    If x(2) >= 300.0# And x(2) < 330.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 300.0# And x(3) < 330.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 10 And optTradycyjne.Checked = False Then
                    If x(2) >= 330.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 330.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 11 And optTradycyjne.Checked = False Then
                    If x(2) >= 210.0# And x(2) < 240.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 210.0# And x(3) < 240.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 11 And optTradycyjne.Checked = False Then
                    If x(2) >= 210.0# And x(2) < 240.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 210.0# And x(3) < 240.0# Then
                        ele1 = 3
                    End If
                ElseIf ipoz = 12 And optPojedyncze.Checked = True Then
                    If x(2) >= 30.0# And x(2) < 60.0# Then
                        ele1 = 2
                    ElseIf x(3) >= 30.0# And x(3) < 60.0# Then
                        ele1 = 3
                    End If
                End If
            ElseIf syt = 6 Then
                ' The same bands as above, tested on x(10) alone.
                If ipoz = 1 And x(10) >= 120.0# And x(10) < 150.0# Then
                    ele1 = 1
                ElseIf ipoz = 2 And x(10) >= 90.0# And x(10) < 120.0# Then
                    ele1 = 1
                ElseIf ipoz = 3 And (x(10) >= 60.0# And x(10) < 90.0# Or x(10) >= 150.0# And x(10) < 180.0# And optPojedyncze.Checked = False) Then
                    ele1 = 1
                ElseIf ipoz = 4 And (x(10) >= 30.0# And x(10) < 60.0# And optPojedyncze.Checked = False Or x(10) >= 180.0# And x(10) < 210.0#) Then
                    ele1 = 1
                ElseIf ipoz = 5 And (x(10) < 30.0# Or x(10) >= 210.0# And x(10) < 240.0# And optTradycyjne.Checked = True) Then
                    ele1 = 1
                ElseIf ipoz = 6 And x(10) >= 150.0# And x(10) < 180.0# And optPojedyncze.Checked = True Then
                    ele1 = 1
                ElseIf ipoz = 7 And (x(10) >= 240.0# And x(10) < 270.0# Or x(10) >= 330.0# And optTradycyjne.Checked = True) Then
                    ele1 = 1
                ElseIf ipoz = 8 And (x(10) >= 270.0# And x(10) < (300 - 30 * CShort(optTradycyjne.Checked))) Then
                    ele1 = 1
                ElseIf ipoz = 9 And x(10) >= 300.0# And x(10) < 330.0# And optTradycyjne.Checked = False Then
                    ele1 = 1
                ElseIf ipoz = 10 And x(10) >= 330.0# And optTradycyjne.Checked = False Then
                    ele1 = 1
                ElseIf ipoz = 11 And x(10) >= 210.0# And x(10) < 240.0# And optTradycyjne.Checked = False Then
                    ele1 = 1
                ElseIf ipoz = 12 And x(10) >= 30.0# And x(10) < 60.0# And optPojedyncze.Checked = True Then
                    ele1 = 1
                End If

            End If

            ' Only a pass entered with n0=1 continues, so the loop runs at most twice.
            If n0 <> 1 Then Exit Do

            ' For syt=6 with nr>2, s(nr) at the first jd is kept in wdom3 for the ordering test
            ' after the loop.
            If syt = 6 AndAlso nr > 2 Then
                v = jd - 2451545.0#
                pozycje2(nr, 0)
                wdom3 = s(nr)
            End If
            n0 = 0
            ' The first pass's results are parked before the second pass overwrites ele1. With no
            ' band hit, pa keeps the raw values; otherwise pa(1) holds the marker 2 or 3 and ele2
            ' holds the in-band value.
            If ele1 = 0 Then
                If syt = 4 Then
                    pa(1) = 0
                    pa(2) = x(2)
                    pa(3) = x(3)
                ElseIf syt = 6 Then
                    pa(1) = x(10)
                End If
            ElseIf ele1 = 1 Then
                ele2 = x(10)
            ElseIf ele1 = 2 Then
                pa(1) = 2.0#
                ele2 = x(2)
            ElseIf ele1 = 3 Then
                pa(1) = 3.0#
                ele2 = x(3)
            End If
        Loop

        n0 = 1
        ' ele1A is 1 when wdom3 < s(ipoz), because −CShort(True) = 1, and is inverted when the two
        ' are more than 60° apart, to allow for the 0/360 wrap; e.g. 350 and 10 give 0, flipped to
        ' 1. A result of 1 drops the entry.
        If syt = 6 AndAlso nr > 2 Then
            v = jd - 2451545.0#
            pozycje2(nr, 0)
            ssol = s(ipoz)
            ele1A = -CShort((wdom3 < ssol))
            If Math.Abs(ssol - wdom3) > 60.0# Then
                ele1A = 1.0# - ele1A
            End If
            If ele1A = 1.0# Then
                lk = lk - 1
                Exit Sub
            End If
        End If
        ' Second-pass codes are turned into longitudes: ele1 becomes the current in-band value,
        ' and pa(1) the matching value from the other pass, chosen through the marker 2 or 3
        ' stored in pa(1).
        If ele1 = 0 Then
            If syt = 4 Then
                If pa(1) = 2 Then
                    pa(1) = x(2)
                ElseIf pa(1) = 3 Then
                    pa(1) = x(3)
                End If
            ElseIf syt = 6 Then
                pa(1) = x(10)
            End If
        ElseIf ele1 = 1 Then
            ele1 = x(10)
        ElseIf ele1 = 2 Then
            pa(1) = pa(2)
            ele1 = x(2)
        ElseIf ele1 = 3 Then
            pa(1) = pa(3)
            ele1 = x(3)
        End If



        ' If neither pass is in band, the entry is dropped.
        If ele1 = 0 And ele2 = 0 Then
            lk = lk - 1
            Exit Sub
        End If


        ' If both passes are in band, the entry is kept unchanged; if exactly one is, the edge on
        ' the out-of-band side moves by linear interpolation within the 30° band.
        If Not (ele1 > 0 And ele2 > 0) Then
            If ele1 > 0 Then
                ' In band only at elep, the end moves to where the value should leave its band;
                ' e.g. ele1=140 leaves 10°, pa(1)=155 is 5° past a boundary, so elek = elep +
                ' 10/15 of the span.
                ele1 = 30.0# - (ele1 - 30.0# * Int(ele1 / 30.0#))
                pa(1) = pa(1) - 30.0# * Int(pa(1) / 30.0#)
                elek(lk) = elep(lk) + ele1 / (ele1 + pa(1)) * (elek(lk) - elep(lk))
            ElseIf ele2 > 0 Then
                ' In band only in the first pass, the start moves forward by the share of the span
                ' the value needed to reach the band; e.g. ele2=125 gives 5, pa(1)=115 gives
                ' 30−25=5, so elep advances half the span.
                ele2 = ele2 - 30.0# * Int(ele2 / 30.0#)
                pa(1) = 30.0# - (pa(1) - 30.0# * Int(pa(1) / 30.0#))
                elep(lk) = elep(lk) + pa(1) / (ele2 + pa(1)) * (elek(lk) - elep(lk))
            End If
        End If

        lek = lek + 1
        ' The heading is written once, for the first kept entry; ipoz=6 adds no name.
        If lek = 1 And odkryj = "elekcja" Then
            If syt = 4 Then
                txtKolko.Text = txtKolko.Text & "Harmonijne aspekty "
            ElseIf syt = 6 Then
                txtKolko.Text = txtKolko.Text & "Koniunkcja "
            End If
            If ipoz = 1 Then
                txtKolko.Text = txtKolko.Text & "Słońca"
            ElseIf ipoz = 2 Then
                txtKolko.Text = txtKolko.Text & "Księżyca"
            ElseIf ipoz = 3 Then
                txtKolko.Text = txtKolko.Text & "Merkurego"
            ElseIf ipoz = 4 Then
                txtKolko.Text = txtKolko.Text & "Wenus"
            ElseIf ipoz = 5 Then
                txtKolko.Text = txtKolko.Text & "Marsa"
            ElseIf ipoz = 7 Then
                txtKolko.Text = txtKolko.Text & "Jowisza"
            ElseIf ipoz = 8 Then
                txtKolko.Text = txtKolko.Text & "Saturna"
            ElseIf ipoz = 9 Then
                txtKolko.Text = txtKolko.Text & "Urana"
            ElseIf ipoz = 10 Then
                txtKolko.Text = txtKolko.Text & "Neptuna"
            ElseIf ipoz = 11 Then
                txtKolko.Text = txtKolko.Text & "Plutona"
            End If
            If syt = 4 Then
                txtKolko.Text = txtKolko.Text & " władcy 2 i 3 domu z Asc :" & vbCrLf
            ElseIf syt = 6 Then
                txtKolko.Text = txtKolko.Text & ", władcy MC z MC :" & vbCrLf
            End If

        End If

        If odkryj = "elekcja" Then

            ' Both ends are converted through jd, datakal(5) and datybiez, which leaves the text
            ' in databiez; Refresh shows each line as soon as it is added.
            jd = elep(lk)
            If unic = 1 Then dete()
            datakal(5)
            datybiez()
            txtKolko.Text = txtKolko.Text & " " & databiez & " - "
            jd = elek(lk)
            If unic = 1 Then dete()
            datakal(5)
            datybiez()
            txtKolko.Text = txtKolko.Text & databiez & vbCrLf
            txtKolko.Refresh()

        End If
    End Sub
End Class
