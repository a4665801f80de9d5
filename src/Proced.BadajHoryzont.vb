' Astronomical helper routines that share module-level variables instead of parameters and return
' values: an angle conversion with quadrant repair, a sidereal offset that grows with elapsed
' days, finding which of two reference longitudes is nearest, merging code lists ordered by digit
' weights, a day-by-day scan that records Julian-date intervals, and a test on an angular spread.
' Each routine reads globals such as x1, jd, s, wyraz1 or d1bior and writes results back to
' globals such as y1, aya, rsol, wyraz5 or the elc/eld arrays. Callers must fill those inputs
' before each call.
Imports System.Math

Partial Module Proced
    ''' <summary>
    ''' Reads x1 and ekl and writes y1, an angle in degrees normalised to [0, 360).
    ''' </summary>
    Public Sub astwer()
        ' Exact multiples of 90 are returned unchanged, which avoids evaluating Tan where it has
        ' no finite value.
        If x1 = 90 * Int(x1 / 90) Then
            y1 = x1
            Exit Sub
        End If
        ' Atan only yields results between -90 and 90, so the quadrant is lost here and restored
        ' on the next line.
        y1 = Atan(Tan(x1 * q) / Cos(ekl * q)) / q
        ' For x1 in [90, 270) the true angle lies on the opposite side, so 180 is added; for
        ' example x1 = 100 gives a negative Atan result that becomes a value just above 90.
        If Int(x1 / 90) = 1 Or Int(x1 / 90) = 2 Then y1 = y1 + 180
        ' Int floors, so negative values also wrap into [0, 360).
        y1 = y1 - 360 * Int(y1 / 360)
    End Sub
    Public Sub ayanamsa()
        Dim ji As Double
        Dim ayan0 As Double
        ' Each letter code selects a base offset in degrees.
        If ayan = "L" Then   'Lahiri
            ayan0 = 23.8530555556#
        ElseIf ayan = "K" Then  'Katari i Polarny
            ayan0 = 23.7619444444#
        ElseIf ayan = "R" Then  'Raman
            ayan0 = 22.4069444444#
        ElseIf ayan = "F" Then  'z fagan
            ayan0 = 24.7366666667#
        ElseIf ayan = "G" Then  'z Galakty
            ayan0 = 25.0#
        Else
            ' Any unknown code is rewritten to "F" in the global ayan, so later code sees the code
            ' actually used.
            ayan = "F"
            ayan0 = 24.7366666667#
        End If
        ' Days from the reference Julian day are divided by 365.2422 to give years, and each year
        ' adds 50.08 arcseconds; for example 3652.422 days gives 10 years and adds 500.8 / 3600,
        ' about 0.139 degrees.
        ji = jd - 2451544.5
        aya = ji / 365.2422
        aya = ayan0 + aya * 50.08 / 3600#
    End Sub
    Public Sub BadajAspektySymetryczne1()
        Dim as1 As Double
        Dim as2 As Double
        ' The signed difference to each reference is first floored into [0, 360) and then folded
        ' into (-180, 180].
        as1 = s(k) - sl
        as2 = s(k) - sp
        as1 = as1 - 360 * Int(as1 / 360)
        If Math.Abs(as1) > 180 Then
            as1 = as1 - 360 * Math.Sign(as1)
        End If
        as2 = as2 - 360 * Int(as2 / 360)
        If Math.Abs(as2) > 180 Then
            as2 = as2 - 360 * Math.Sign(as2)
        End If
        ' On a tie sp wins. rsol keeps the sign, and znaczek records "-" when sl is nearer and "+"
        ' when sp is nearer; for example s(k) = 10, sl = 350 and sp = 100 give 20 and -90, so rsol
        ' = 20 and znaczek = "-".
        If Math.Abs(as1) < Math.Abs(as2) Then
            rsol = as1
            znaczek = "-"
        Else
            rsol = as2
            znaczek = "+"
        End If
    End Sub
    ''' <summary>
    ''' Same as BadajAspektySymetryczne1, but znaczek from the previous call is compared with the
    ''' new result.
    ''' </summary>
    Public Sub BadajAspektySymetryczne2()
        Dim as1 As Double
        Dim as2 As Double
        as1 = s(k) - sl
        as2 = s(k) - sp
        as1 = as1 - 360 * Int(as1 / 360)
        If Math.Abs(as1) > 180 Then
            as1 = as1 - 360 * Math.Sign(as1)
        End If
        as2 = as2 - 360 * Int(as2 / 360)
        If Math.Abs(as2) > 180 Then
            as2 = as2 - 360 * Math.Sign(as2)
        End If
        If Math.Abs(as1) < Math.Abs(as2) Then
            rsol = as1
            ' zm becomes 1 only when the nearer reference switches from the opposite sign, and
            ' znaczek is then updated; otherwise zm is 0 and znaczek is left unchanged.
            If znaczek = "+" Then
                zm = 1
                znaczek = "-"
            Else
                zm = 0
            End If
        Else
            rsol = as2
            If znaczek = "-" Then
                zm = 1
                znaczek = "+"
            Else
                zm = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' wyraz1 holds two-character codes and wyraz2 one digit per code. Every character of wyraz2
    ''' must be a digit, or CInt fails.
    ''' </summary>
    Public Sub BadajDowieszki(ByVal ls As Short)
        Dim j, i, i1 As Integer
        Dim w1, w2 As String
        w1 = ""
        w2 = ""
        wyraz5 = ""
        If ilepla(ls) > 0 Then
            If ilepo(ls) > 0 Then
                ' Insertion sort by digit, largest first. A code is inserted before the first
                ' strictly smaller digit, so equal digits keep their input order; for example
                ' digits 1, 3, 2 on codes AA, BB, CC give 321 and BBCCAA.
                w1 = Left$(wyraz1, 2)
                w2 = Left$(wyraz2, 1)
                For i = 2 To Len(wyraz2)
                    i1 = CInt(Mid$(wyraz2, i, 1))
                    For j = 1 To Len(w2)
                        If i1 > Val(Mid$(w2, j, 1)) Then
                            w2 = Left$(w2, j - 1) + Mid$(wyraz2, i, 1) + Right$(w2, Len(w2) - (j - 1))
                            w1 = Left$(w1, 2 * (j - 1)) + Mid$(wyraz1, 2 * i - 1, 2) + Right$(w1, Len(w1) - 2 * (j - 1))
                            Exit For
                        End If
                    Next j
                    ' After a For loop runs to completion, j is one past its limit, so this
                    ' detects that no insertion point was found and appends.
                    If j = Len(w2) + 1 Then
                        w2 = w2 + Mid$(wyraz2, i, 1)
                        w1 = w1 + Mid$(wyraz1, 2 * i - 1, 2)
                    End If
                Next i
            End If
            ' If ilepo(ls) is 0, wyraz5 and wyraz6 both end up empty.
            wyraz5 = w1
            wyraz6 = w2
            w1 = ""
            w2 = ""
            If ilebp(ls) > 0 Then 'dodanie zbyt malych bierunkow prostych
                ' Only digits above 1 count in this pass. Codes come from ng at offset 2*j+1, so
                ' they are shifted by one code relative to wyraz4.
                For j = 1 To Len(wyraz4)
                    If Val(Mid$(wyraz4, j, 1)) > 1 Then Exit For
                Next j
                If j < Len(wyraz4) + 1 Then
                    w2 = Mid$(wyraz4, j, 1)
                    w1 = Mid$(ng, 2 * j + 1, 2)
                    For i = j + 1 To Len(wyraz4)
                        i1 = CInt(Mid$(wyraz4, i, 1))
                        For j = 1 To Len(w2)
                            If i1 > Val(Mid$(w2, j, 1)) And Val(Mid$(w2, j, 1)) > 1 Then
                                w2 = Left$(w2, j - 1) + Mid$(wyraz4, i, 1) + Right$(w2, Len(w2) - j + 1)
                                w1 = Left$(w1, 2 * (j - 1)) + Mid$(ng, 2 * i + 1, 2) + Right$(w1, Len(w1) - 2 * (j - 1))
                                Exit For
                            End If
                        Next j
                        If j = Len(w2) + 1 And Val(Mid$(wyraz4, i, 1)) > 1 Then
                            w2 = w2 + Mid$(wyraz4, i, 1)
                            w1 = w1 + Mid$(ng, 2 * i + 1, 2)
                        End If
                    Next i
                End If
            End If 'dodanie zbytych malych bierunkow prostych
            ' For each code in w1, the code is moved forward in wyraz5 past neighbours with an
            ' equal digit. Each swap leaves it at j-1, where the next step of j can move it again,
            ' so it rises to the front of its tie group.
            If w1 <> "" And wyraz5 <> "" Then

                For i = Len(w1) / 2 To 1 Step -1
                    For j = Len(wyraz5) / 2 To 2 Step -1
                        If Mid$(w1, 2 * i - 1, 2) = Mid$(wyraz5, 2 * j - 1, 2) AndAlso Mid$(wyraz6, j, 1) = Mid$(wyraz6, j - 1, 1) Then
                            If j > 2 Then
                                wyraz5 = Left$(wyraz5, 2 * (j - 2)) + Mid$(wyraz5, 2 * j - 1, 2) + Mid$(wyraz5, 2 * (j - 1) - 1, 2) + Right$(wyraz5, Len(wyraz5) - 2 * j)
                            Else
                                wyraz5 = Mid$(wyraz5, 2 * j - 1, 2) + Mid$(wyraz5, 2 * (j - 1) - 1, 2) + Right$(wyraz5, Len(wyraz5) - 2 * j)
                            End If
                        End If
                    Next j
                Next i

                ' Codes from w1 that are not yet in wyraz5 are then appended in w1 order.
                For i = 1 To Len(w1) / 2
                    For j = 1 To Len(wyraz5) / 2
                        If Mid$(w1, 2 * i - 1, 2) = Mid$(wyraz5, 2 * j - 1, 2) Then Exit For
                    Next j
                    If j = Len(wyraz5) / 2 + 1 Then wyraz5 = wyraz5 + Mid$(w1, 2 * i - 1, 2)
                Next i

            Else
                ' Here wyraz6 is not rebuilt for w1.
                If w1 <> "" Then wyraz5 = w1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks day by day from the day before d1bior/m1bior/y1bior. For each day it computes Julian
    ''' dates and fills elc with interval starts and eld with interval ends, stopping once a day
    ''' reaches jd3. jk, li, lk, lk1 and lk2 are not reset here, so they keep their values from
    ''' earlier code.
    ''' </summary>
    Public Sub badajHoryzont()
        Dim jd0, jd1 As Double
        Dim zw, zw1 As Double
        Dim zw2 As Double
        Dim d2 As Integer
        Dim m2 As Integer
        Dim r2 As Integer
        zw = 0
        zw1 = 0
        zw2 = 0

        ' Starting one day early lets an interval that begins before j1bior be caught in slot 0 or
        ' clipped to j1bior.
        d = d1bior - 1
        m = m1bior
        y = y1bior
        Do
            d2 = d
            m2 = m
            r2 = y
            g = 0
            f = 0
            skd = 0
            sc = "0"
            godzplan(graph)

            ' When godzplan sets ha90, the scan stops.
            If ha90 = True Then Exit Do
            g = gw
            f = fw
            badg()
            badd()
            datajul()
            gdwa()
            uni()
            jd0 = jd

            If bw = "Leonowe" Then
                If horoskop = "Leondoby" Then
                    ' The ElseIf chain places jd0 against j1bior, jpocz, j2bior, j3bior and jd3,
                    ' taking the first bound it is below. zw, zw1 and zw2 make each boundary date
                    ' be inserted at most once per call.
                    If jd0 < j1bior Then
                        elc(0) = jd0
                    ElseIf jd0 < jpocz Then 'wydluz elc
                        jk = jk + 1
                        elc(jk) = jd0
                    ElseIf jd0 < j2bior Then 'pierwszy okres
                        jk = jk + 1
                        If li = 0 Then li = jk
                        ' j1bior is inserted as a boundary entry only when this is the first
                        ' stored entry.
                        If jk = 1 Then
                            jd = j1bior
                            If zw = 0 Then
                                elc(jk) = j1bior
                                zw = j1bior
                                jk = jk + 1
                            Else
                                elc(jk) = jd0
                            End If
                            lk = jk
                        End If
                        elc(jk) = jd0
                    ElseIf jd0 < j3bior Then 'drugi okres
                        jk = jk + 1
                        If li = 0 Then li = jk
                        jd = j2bior
                        If zw1 = 0 Then
                            elc(jk) = j2bior
                            zw1 = j2bior
                            jk = jk + 1
                        End If
                        elc(jk) = jd0
                        If lk1 = 0 Then lk1 = jk
                    ElseIf jd0 < jd3 Then 'trzeci okres
                        jk = jk + 1
                        If li = 0 Then li = jk
                        jd = j3bior
                        If zw2 = 0 Then
                            elc(jk) = j3bior
                            zw2 = j3bior
                            jk = jk + 1
                        End If
                        elc(jk) = jd0
                        If lk2 = 0 Then lk2 = jk
                    Else
                        Exit Do
                    End If
                Else
                    If jd0 >= j1bior AndAlso jd0 < jd3 Then
                        jk = jk + 1
                        ' A time within half a day of the previous entry is discarded by rolling
                        ' jk back.
                        If jk > 1 And jd0 - elc(jk - 1) < 0.5 Then
                            jk = jk - 1
                        Else
                            elc(jk) = jd0
                        End If
                    End If
                End If
            Else
                ' A second time from gz/fz gives jd1, so each day yields a pair jd0 and jd1.
                g = gz
                f = fz
                badg()
                badd()
                datajul()
                gdwa()
                uni()
                jd1 = jd
                If jd0 < jd1 Then
                    ' If the pair straddles j1bior, entry 1 starts at j1bior and its end is
                    ' clipped to jd3.
                    If jd0 <= j1bior And jd1 > j1bior Then
                        jk = 1
                        elc(jk) = j1bior
                        If jd1 < jd3 Then
                            eld(jk) = jd1
                        Else
                            eld(jk) = jd3
                        End If
                    ElseIf jd0 > j1bior And jd0 <= jd3 Then
                        jk = jk + 1
                        ' A pair close to the previous start or end is merged into it, and it only
                        ' overwrites when eld(jk-1) is still 0.
                        If jk > 1 And (jd0 - elc(jk - 1) < 0.5 Or jd1 - eld(jk - 1) < 0.5) Then
                            jk = jk - 1
                            If eld(jk - 1) = 0 Then
                                elc(jk) = jd0
                                If jd1 < jd3 Then
                                    eld(jk) = jd1
                                Else
                                    eld(jk) = jd3
                                End If
                            End If
                        Else
                            elc(jk) = jd0
                            If jd1 < jd3 Then
                                eld(jk) = jd1
                            Else
                                eld(jk) = jd3
                            End If
                        End If
                    End If
                Else
                    ' When jd0 >= jd1 the end comes before the start. The end closes the previous
                    ' entry, and jd0 opens a new one if it is before jd3 and more than half a day
                    ' after the last start.
                    If jd0 >= j1bior And jd1 < j1bior And jd0 < jd3 Then
                        jk = 1 'wydluz elc
                        elc(jk) = jd0
                    ElseIf jd1 > j1bior And jd0 > j1bior Then
                        jk = jk + 1
                        If jd1 - eld(jk - 1) > 0.5 Then
                            eld(jk - 1) = jd1
                            If jd0 < jd3 And jd0 - elc(jk - 1) > 0.5 Then
                                elc(jk) = jd0
                            Else
                                jk = jk - 1
                            End If
                        ElseIf eld(jk - 1) > 0 Then
                            eld(jk - 1) = jd1
                            If jd0 < jd3 And jd0 - elc(jk - 1) > 0.5 Then
                                elc(jk) = jd0
                            Else
                                jk = jk - 1
                            End If
                        Else
                            jk = jk - 1
                        End If
                        ' The open entry gets the end value j1bior + 1 until a later day replaces
                        ' it.
                        eld(jk) = j1bior + 1
                    ElseIf jd0 < j1bior And jd1 < j1bior Then
                        ' Pairs wholly before j1bior only overwrite slot 0.
                        elc(0) = jd0
                        eld(0) = jd1
                    End If
                End If
            End If
            ' Day, month and year are restored from the copies saved at the top of the pass,
            ' because the helpers called above may change them.
            If jd0 >= jd3 Then Exit Do
            d = d2 + 1
            m = m2
            y = r2
            badd()
        Loop
    End Sub
    Public Sub badajHustawke()
        Dim a1 As Double
        ' The separation is not folded to 180, so a difference of 300 fails the a1 <= 90 test.
        ' wyraz is set only when both conditions hold and is otherwise left unchanged; for example
        ' smax1 = 120, smax2 = 110 and a1 = 60 give 70, which passes.
        a1 = Math.Abs(s1(c(l1)) - s1(c(k2)))
        a1 = a1 - 360 * Int(a1 / 360)
        If 360 - (smax1 + a1 + smax2) <= 90 And a1 <= 90 Then
            wyraz = "Huśtawka"
        End If
    End Sub
End Module
