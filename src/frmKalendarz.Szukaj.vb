' Scans a period for timed events and fills per-day tables for the calendar view. szukajAspekty
' moves the chart forward one hour at a time. It finds where the angle between two bodies crosses
' a multiple of 30 degrees between consecutive hours, estimates the minute, and writes time, text
' and colour rows for each day. szukajIngresu finds, for each enabled body, when it enters the
' next 30-degree sign, or in transit mode the next segment bounded by the xA cusps, and records
' each hit in tabkal. Both write labels into the shared TABKDRUK, TABKDATA and TABKRODZ tables,
' with kind codes 17 and 16.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One column per ingress found by szukajIngresu: row 0 is the body, 1 the day, 2 the hour, 3
    ''' the minute and 4 the target sign or segment. lping holds how many columns are filled.
    ''' </summary>
    Dim tabkal(4, 100) As Integer
    ''' <summary>
    ''' Number of tabkal columns filled by the last szukajIngresu run.
    ''' </summary>
    Dim lping As Short
    ''' <summary>
    ''' Row counter for the current day's aspect rows, reset every 24 hourly steps. It indexes
    ''' kolkol and kolasp, so it must stay within 100 per day.
    ''' </summary>
    Dim kolnum As Short
    ''' <summary>
    ''' Colour for each aspect row of the day, set by tranWierszAspektPlaneta at index kolnum.
    ''' </summary>
    Dim kolkol(100) As System.Drawing.Color
    ''' <summary>
    ''' Text for each aspect row of the day; element 0 holds the two-character day label that later
    ''' serves as the day index via CInt.
    ''' </summary>
    Dim kolasp(100) As String
    Dim datunia(31) As String
    Dim tabAsp(31, 100) As String, tabCzas(31, 100) As String, tabKol(31, 100) As Color
    Private Sub szukajAspekty()
        '    aspekty
        Dim dd As String, nn As Short, kk As Short, ll As Short, jj As Short
        Dim j As Short, l As Short, kf As Single, mm As Short, oo As Short, qq As Short
        lx = 0 : dzien = 0 : lic = 0 : licz = 0 : liczmax = 0 : bu = False
        ' Boolean arithmetic, where True is -1: lw = "t" gives 3, and lw = "o" with any horoskop
        ' other than "tranzOkresDyr" gives 4.
        wh = -(lw = "t" Or horoskop = "tranzOkresDyr") * 3 - (lw = "o" Or (lw = "j" And horoskop <> "tranzOkresDyr")) * 4
        ' Each true condition subtracts 1, so lw = "m" with kw = 3 gives 6. kw and rw are read
        ' here before the next line resets them.
        en = 8 + (lw = "m") + ((kw = 3) Or (rw = 1))
        lp = 0 : rw = 2 : kw = 3 : tw = 6
        wiersznum = 0
        Me.Cursor = (Cursors.WaitCursor)
        yp = y : mp = m : dp = d : gp = 0 : fp = 0 : skdp = 0 : g = 0 : f = 0 : TabeleStref()
        etra = 0 : wp = 1 : wyraz1 = vbNullString
        czasgw()
        For kk = 1 To 17
            ' pewu marks enabled bodies: 2 is always off, 6, 11, 12 and 17 are off outside years
            ' -1 to 2499, and the wys flags switch off individual bodies.
            If (kk = 2 Or ((kk = 6 Or kk = 11 Or kk = 12 Or kk = 17) And (y < -1 Or y >= 2500)) Or (kk = 6 And Not wysCer) Or (kk = 12 And Not wysEri) Or (kk = 16 And Not wysCzK) Or (kk = 17 And Not wysChi)) Then pewu(kk) = False Else pewu(kk) = True
        Next

        pozycjeTab("")
        verdat()
        For kk = 1 To 17
            For ll = 1 To 17
                ' Seeds u with the angles at the start instant, so the first hourly step has a
                ' previous value to compare against.
                If lw = "f" Then u(kk, ll) = s(kk) - s(ll) Else u(kk, ll) = s(kk) - sA(ll)
            Next
        Next
        ' One step per hour over wd days.
        nk = wd * 24
        For jj = 1 To nk
            ' Saves the date before the step; des, gs and fs are the time at the start of the
            ' hour, used for labels and for times in tranWierszData.
            des = d : mes = m : ys = y : gs = g : fs = f
            If kw = 3 And gs > 0 Then wp = 0
            verdat()
            g += 1
            badg()
            badd()
            If des = 1 And gs = 0 And fs = 0 Then
                If wp = 0 Then liczmax = 0 Else wp = 0
            End If
            ' At minute 0 of each step, the day number becomes the current day label.
            If fs = 0 Then wyraz1 = VB.Right(Str(des), 2) : datunia(des) = wyraz1 : kolasp(0) = wyraz1
            If horoskop = "progrOkresPryGou" Then
                Gouchon(graph)
            Else
                If lw = "o" Or lw = "j" Then
                    progresje()
                    If horoskop = "tranzOkresDyr" Then
                        For kk = 1 To 17
                            padyr(kk) = s(kk)
                        Next
                    ElseIf lw = "o" Then
                        datajul() : gdwa() : uni() : pozycjeTab("")
                    End If
                    ' After progressions, the working date is set from ypro..fpro.
                    y = ypro : m = mpro : d = dpro : g = gpro : f = fpro
                End If
            End If
            ' And binds tighter than Or here, so positions are recomputed when lw is neither "o"
            ' nor "j", or in "tranzOkresDyr" mode.
            If lw <> "o" And lw <> "j" Or horoskop = "tranzOkresDyr" Then datajul() : gdwa() : uni() : pozycjeTab("")
            For kk = 1 To 60 : jy(kk) = 1 : ha(kk) = 0
                For ll = 1 To 100 : av(kk, ll) = 0 : ay(kk, ll) = 0 : gr(kk, ll) = 0 : tu(kk, ll) = 0 : lde(kk, ll) = 0
                Next
            Next
            For kf = 0 To 6
                k = kf
                For j = 1 To 17
                    ' Values of 1000 in s or sA mean there is no position, and that body is
                    ' skipped; bodies 2, 13 and 14 are never the moving body.
                    If s(j) < 1000 And j <> 13 And j <> 14 And j <> 2 Then
                        For l = 1 To 17
                            If lw = "f" Then
                                ' In self-comparison mode only pairs with l < j are taken, so each
                                ' pair is counted once.
                                If l = 2 Or l = 13 Or l = 14 Or l >= j Then GoTo n13
                                t(j, l) = s(j) - s(l)
                            Else
                                If (bezdomA = "t" And (l = 13 Or l = 14)) Or (sA(l) = 1000) Then GoTo n13
                                t(j, l) = s(j) - sA(l)
                            End If
                            If k > 0 Then
                                tt(j, l) = t(j, l) - 360 * Int(t(j, l) / 360)
                                uu(j, l) = u(j, l) - 360 * Int(u(j, l) / 360)
                                If k < 6 Then
                                    ' For k from 1 to 5, Math.Sign(k - 1/2) is +1, so angles above
                                    ' 180 fold to 360 minus the angle, giving the 0..180 range.
                                    If tt(j, l) > 180 Then tt(j, l) = Math.Sign(k - 1 / 2) * (360 - tt(j, l))
                                    If uu(j, l) > 180 Then uu(j, l) = Math.Sign(k - 1 / 2) * (360 - uu(j, l))
                                Else : If Math.Abs(uu(j, l) - tt(j, l)) > 60 Then GoTo n13
                                End If
                            Else : tt(j, l) = t(j, l) : uu(j, l) = u(j, l)
                            End If
                            ' No crossing if both the previous and the current angle lie on the
                            ' same side of 30*k.
                            If (k > 0) And (Math.Sign(uu(j, l) - 30 * k) = Math.Sign(tt(j, l) - 30 * k)) Then GoTo n13
                            ' For conjunctions, a sign change with a gap over 60 is a wrap-around,
                            ' and the same sign with a small gap means zero was not crossed.
                            If k = 0 And ((Math.Sign(uu(j, l)) <> Math.Sign(tt(j, l)) And Math.Abs(uu(j, l) - tt(j, l)) > 60) Or (Math.Sign(uu(j, l)) = Math.Sign(tt(j, l)) And Math.Abs(uu(j, l) - tt(j, l)) < 60)) Then GoTo n13
                            zet = 60
                            ' Linear interpolation of the crossing minute. Previous offset 3 and
                            ' current offset 5 give 60*3/8 = 22.5, so h1 = 23, a bucket from 1 to
                            ' 60.
                            zet = zet * Math.Abs(uu(j, l) - 30 * k) / (Math.Abs(uu(j, l) - 30 * k) + Math.Abs(tt(j, l) - 30 * k))
                            h1 = (Int(zet) + 1)
                            n1 = 0
                            ' Files the pair in minute bucket h1, so rows come out in time order.
                            tranKolejnyAspekt(j, l, k)
                            If licz = 1 Then
                                wyraz1 = VB.Right(Str(des), 2)
                                datunia(des) = wyraz1
                                kolasp(0) = wyraz1
                            End If
n13:                    Next
                    End If
                Next
            Next
            If licz > 0 Then
                bu = True
                If licz > liczmax Then liczmax = licz
                h2 = 60
                For mm = 1 To 60
                    ' Buckets are read in minute order; lic counts emitted rows and stops the
                    ' loops once it reaches licz.
                    For oo = 1 To jy(mm)
                        For qq = 1 To ha(mm)
                            Deklar.j = av(mm, qq) : Deklar.l = ay(mm, qq) : k = gr(mm, qq)
                            lic += 1
                            tranWierszData(mm)
                            kolnum += 1
                            tabCzas(CInt(kolasp(0)), kolnum) = wyraz : dd = wyraz
                            tranWierszAspektPlaneta()
                            tabAsp(CInt(kolasp(0)), kolnum) = wyraz : tabIle(CInt(kolasp(0))) = kolnum : tabKol(CInt(kolasp(0)), kolnum) = kolkol(kolnum)
                            ' Takes the first empty of the day's 12 print slots; the count in slot
                            ' 0 is incremented, and with all 12 full the aspect is not printed.
                            For nn = 1 To 12
                                If TABKDRUK(CInt(kolasp(0)), nn) = vbNullString Then
                                    TABKDRUK(CInt(kolasp(0)), nn) = Trim(wyraz)
                                    k = TABKDRUK(CInt(kolasp(0)), 0) : TABKDRUK(CInt(kolasp(0)), 0) = k + 1
                                    TABKDATA(CInt(kolasp(0)), nn) = dd
                                    TABKRODZ(CInt(kolasp(0)), nn) = 17
                                    Exit For
                                End If
                            Next
                        Next
                        wyraz = vbNullString
                        If lic = licz Then Exit For
                    Next
                    If lic = licz Then Exit For
                Next
            End If
            For kk = 1 To 17
                For ll = 1 To 17
                    ' The current angles become the previous ones for the next hourly step.
                    u(kk, ll) = t(kk, ll)
                Next
                If lw = "t" Then
                    For ll = 1 To 12
                        xv(kk, ll) = xy(kk, ll)
                    Next
                End If
            Next
            ' Counters restart when the step lands on 0:00.
            If g = 0 And f = 0 Then licz = 0 : lic = 0
            datybiez()
            If jj Mod 24 = 0 Then
                kolnum = 0 : kolasp(0) = vbNullString
            End If
        Next

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub szukajIngresu()
        Const ing$ = "0.8 0.5 0.250.130.060.040.040.03"
        Dim zdfa As Short, ggg As Integer, fff As Short, lingt As Byte, kk As Byte, hh As Short
        Dim vt As Short = dt
        ld = 1 : retro = False : lp = 0
        For kk = 1 To 17
            ' Skips disabled bodies, 13 and 14, and the year-limited bodies outside years -1 to
            ' 2499.
            If (Not wysCer And kk = 6) Or (Not wysEri And kk = 12) Or (kk = 13) Or (kk = 14) Or (kk = 16 And Not wysCzK) Or (kk = 17 And Not wysChi) Or ((y < -1 Or y >= 2500) And (kk = 6 Or kk = 11 Or kk = 12 Or kk = 17)) Then GoTo n32
            y = yp : m = mp : d = 1
            g = 0 : f = 0 : sc = "0"
            czasgw() : pozycje2(kk, 0)
            If horoskop = "kalendarz" Or horoskop = "kalendarzBio" Then
                x1 = s(kk)
                da(kk) = Int(x1 / 30) + 1
                If kk > 4 Then
                    x1 -= 30 * (da(kk) - 1)
                    a(kk) = Int(x1)
                    ' Minimum degree within the sign for the search. For kk = 5, Mid(ing, 1, 4) is
                    ' "0.8 ", so b = 30 - 24 = 6, and the body is skipped while it is less than 6
                    ' degrees into its sign.
                    b(kk) = CInt(30 - 30 * Val(Mid(ing, 4 * (kk - 4) - 3, 4)))
                    If b(kk) > a(kk) Then GoTo n32
                End If
            End If
            kszu = kk
n30:        If horoskop = "kalendarz" Or horoskop = "kalendarzBio" Then
                ' Next sign with wraparound, since True is -1: da = 12 gives 12 + 1 - 12 = 1.
                lszu = da(kk) + 1 + 12 * (da(kk) = 12)
            ElseIf horoskop = "kalendarzTranzyt" Then
                ld = 1
                zdfa = 1
                ' Body longitude measured from the first cusp xA(1), normalised to 0..360.
                z(kk) = s(kk) - xA(1) - 360 * Int((s(kk) - xA(1)) / 360)
                pax = 0
                For lingt = 1 To 12
                    ' Width of each segment between successive cusps, normalised to 0..360;
                    ' segment 12 closes back to cusp 1. The widths add up until they pass z to
                    ' find the containing segment.
                    pa(lingt) = xA(lingt + 1 + 12 * (lingt = 12)) - xA(lingt)
                    pa(lingt) = pa(lingt) - 360 * Int(pa(lingt) / 360)
                    pax += pa(lingt)
                    If z(kk) < pax Then
                        zdfa = lingt
                        Exit For
                    End If
                Next

                ' If z falls past the summed widths, segment 1 is used.
                If z(kk) >= pax Then zdfa = 1
                lszu = zdfa + 1 + 12 * (zdfa = 12)

            End If
n31:        ekon = 1 : ebad = 1
            konplan("konplaelekt")
            ' Restores dt, which the search may change.
            dt = vt
            ' A hit outside the starting month is discarded.
            If y <> yp Or m <> mp Then GoTo n42
            lp += 1 : tabkal(1, lp) = d
            tabkal(2, lp) = g : tabkal(3, lp) = f
            tabkal(4, lp) = lszu : tabkal(0, lp) = kszu
            ggg = 0
            For hh = 1 To 17
                If (Not wysCer And hh = 6) Or (Not wysEri And hh = 12) Or (hh = 13) Or (hh = 14) Or (hh = 16 And Not wysCzK) Or (hh = 17 And Not wysChi) Or ((y < -1 Or y >= 2500) And (hh = 6 Or hh = 11 Or hh = 12 Or hh = 17)) Then GoTo n16
                If TABKDRUK(d, hh) <> vbNullString Then GoTo n16
                ' Label is the body letter, "w", and then the segment number in transit mode or
                ' the sign letter otherwise.
                If horoskop = "kalendarzTranzyt" Then TABKDRUK(d, hh) = Mid(pla4, kszu, 1) + "w" + lszu.ToString Else TABKDRUK(d, hh) = Mid(pla4, kszu, 1) + "w" + Mid(zzod4, lszu, 1)
                fff = TABKDRUK(d, 0) : TABKDRUK(d, 0) = fff + 1
                ' Time is built from the hour and minute pairs in ng, indexed 2*value+1.
                TABKDATA(d, hh) = Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2)
                TABKRODZ(d, hh) = 16
                Exit For
n16:        Next
            wpisDnia(d) = wpisDnia(d) + 1
            For lingt = 1 To 12
                If wpis(d, lingt) > ggg Then ggg = wpis(d, lingt)
            Next
            ' Gives this body's entry on day d an order one above the day's highest wpis value so
            ' far.
            wpis(d, kszu) = ggg + 1
            ' Bodies 2 to 4 search again from the found time for further ingresses in the same
            ' month.
            If kk > 1 And kk < 5 Then
                If horoskop = "kalendarz" Or horoskop = "kalendarzBio" Then
                    da(kk) = CByte(da(kk) + 1 + 12 * (da(kk) = 12))
                    GoTo n30
                ElseIf horoskop = "kalendarzTranzyt" Then
                    lszu = lszu + 1 + 12 * (lszu = 12)
                    GoTo n31
                End If
            End If
n42:        y = yp : m = mp : d = 1 : g = 0 : f = 0 : sc = "0"
n32:    Next
        lping = lp
    End Sub
    Private Sub tranRetroPlaneta()
        ' Prefixes a quote mark when ka(j) > 0, otherwise two spaces, so the body letters line up.
        wyraz = IIf(ka(j) > 0, """", Space(2)) + Mid(pla4, j, 1)
    End Sub
    Private Sub tranKolejnyAspekt(j As Short, l As Short, k As Short)
        ha(h1) += 1
        av(h1, ha(h1)) = j
        ay(h1, ha(h1)) = l
        gr(h1, ha(h1)) = k
        licz += 1
    End Sub
    Private Sub tranWierszAspektPlaneta()
        tranRetroPlaneta()
        ' Aspect glyph at position k+1 in kk4, then the second body's letter.
        wyraz += Mid(kk4, k + 1, 1)
        wyraz += Mid(pla4, l, 1)
        If horoskop = "kalendarz" Then
            If ka(l) > 0 Then wyraz += """"
            ' In "kalendarz" mode the second body also gets its mark, and j and l are swapped
            ' afterwards.
            swapShort(j, l)
        End If
        If k = 0 Then
            ' Yellow for k = 0, green for 1, 2 and 4, red for 3, 5 and 6.
            kolkol(kolnum) = Color.FromArgb(255, 255, 128)
        ElseIf k = 1 Or k = 2 Or k = 4 Then
            kolkol(kolnum) = Color.FromArgb(128, 255, 128)
        Else
            kolkol(kolnum) = Color.FromArgb(255, 128, 128)
        End If
        kolasp(kolnum) = wyraz
    End Sub
    Private Sub tranWierszData(h1 As Short)
        Dim gp As Integer = g, fp As Integer = f
        ' Uses the hour before the step and the minute bucket. Mid(ng, 2*f-1, 2) with f = h1 =
        ' minute + 1 picks the same pair as 2*minute+1.
        g = gs : f = h1
        ' A time zone value above zero makes SprawdzStrefe adjust the hour and minute before
        ' formatting.
        If Val(tetka) > 0 Then zmiana = "u" : SprawdzStrefe(2)
        wyraz = Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f - 1, 2) + " "
        ' Restores the stepping clock so the main loop keeps its position.
        g = gp : f = fp
    End Sub

End Class
