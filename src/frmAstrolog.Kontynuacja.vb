Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the main view to the "figury" display. Any open star-description form is closed
    ''' first, and tooltips are turned off. gFlag is reset to 1, which marks the start of a new
    ''' sequence that mnuKontynuacja_Click then counts up from.
    ''' </summary>
    Private Sub mnuFigury_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFigury.Click
        If foremka = "GwiazdOpis" Then
            frmGwiazdOpis.Close()
        End If

        ToolTip = False

        gFlag = 1
        odkryj = "figury"

        ' Only when derel is exactly 1 does it move to 3; any other value is left as it is. The
        ' aspkont call happens only when this first test fails, lw is "t" and horoskop ends in
        ' "Tra".
        If typ = 1 And aw = "l" And derel = 1 Then
            derel = derel + 2
        ElseIf lw = "t" And Strings.Right(horoskop, 3) = "Tra" Then
            aspkont()
        End If
        wloz = True
        wpiszTytuł()

        ' The new odkryj value and title take effect only when frm1 repaints, so Refresh must come
        ' after the state changes above.
        frm1.Refresh()
    End Sub
    ''' <summary>
    ''' Advances the current display by one step, such as the next month, day or year. Which step
    ''' depends on the combination of odkryj, horoskop, cykl and the single-letter switches. Each
    ''' branch writes the new date into y, m and d and into that view's stored copy, then calls the
    ''' matching calculation routine.
    ''' </summary>
    Private Sub mnuKontynuacja_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKontynuacja.Click
        wloz = True
        ' gFlag grows by one on each press. It is reset to 1 by the menu handlers in this file and
        ' by the figures branch below.
        gFlag = gFlag + 1
        If odkryj = "DKW" Then
            zmiana = "h"
            konty = 1

            ' With bior above 0, only the month option advances. Any other option just beeps and
            ' changes nothing.
            If bior > 0 Then
                If frmBiorytmy.optMiesiac.Checked = True Then
                    dbior = 1
                    mbior = mbior + 1

                    ' Stepping past December clamps mbior back to 12, sets ybior to 2025 and
                    ' beeps. For example, mbior 12 becomes 13, then returns to 12.
                    If mbior = 13 Then
                        mbior = 12
                        ybior = 2025
                        Beep()
                    End If
                Else
                    Beep()
                End If
            Else

                If horoskop = "pusty" Then

                    aw = "8"
                    np = 0
                    ' y is made by joining the two-character pieces of ng that start at positions
                    ' 41 and 51. Mid counts from 1.
                    y = Mid(ng, 41, 2) + Mid(ng, 51, 2)

                    ' The step here is three months from mpo. With mpo = 7, m becomes 10 and is
                    ' accepted. With mpo = 8, m would be 11, so m is restored to mpo, a beep
                    ' sounds and nothing is recalculated.
                    m = mpo + 3
                    d = 1

                    If m < 11 Then
                        badm()
                        frmLeonowe.obliczJałowy()
                        Exit Sub
                    Else
                        m = mpo
                        Beep()
                        Exit Sub
                    End If
                End If

                If bw = "Leonowe" Then

                    aw = "13"
                    y = yp

                    ' Steps one month ahead of mp. December stays at 12 with a beep, but badm and
                    ' the recalculation below still run.
                    m = mp + 1
                    d = 1

                    If m = 13 Then
                        m = 12
                        Beep()
                    End If
                    badm()

                    If horoskop = "Leondomy" Then
                        frmLeonowe.obliczDomy()
                    ElseIf horoskop = "Leonpasma" Then
                        frmLeonowe.obliczPasma()
                    ElseIf horoskop = "Leondoby" Then
                        frmLeonowe.obliczDoby()
                    End If
                    Exit Sub
                End If
            End If

        ElseIf (horoskop = "zacma" Or horoskop = "fazy") And (odkryj = "" Or odkryj = horoskop) Then

            ' Eclipses and lunar phases move a whole year at a time, starting at 1 January of the
            ' year after yk.
            wloz = False

            yp = yk + 1
            y = yp
            m = 1
            d = 1

            If horoskop = "fazy" Then

                konty = 1
                wpiszTytuł()
                frmFazy.obliczfazy()
                Exit Sub
            ElseIf horoskop = "zacma" Then

                konty = 1
                wpiszTytuł()
                frmZacmienia.obliczZacmienia()
                Exit Sub
            End If

        ElseIf horoskop = "nakshatry" Then

            ' With cw = "1", the range restarts at 1 January of the year taken from ng. Otherwise
            ' it moves one month past mpo and stops at December without a beep.
            If cw = "1" Then
                y = Mid(ng, 41, 2) + Mid(ng, 51, 2)
                m = 1
                d = 1
            Else
                y = ypo
                m = mpo + 1

                If m > 12 Then

                    m = 12
                End If
                d = 1
                badm()
            End If
            frmLeonowe.obliczNakshatry()
            Exit Sub

        ElseIf horoskop = "agnihotra" Or horoskop = "horyzont" _
        Or horoskop = "aspektyGraficzne" And bw = "1" _
        Or horoskop = "domyGraficzne" And bw = "2" Then
            y = Mid(ng, 41, 2) + Mid(ng, 51, 2)
            yp = y
            m = 1
            d = 1
            Beep()
        ElseIf horoskop = "tattwy" Or (horoskop = "aspektyGraficzne" And bw = "2") Then
            y = yp

            ' The month steps from mp, is capped at 12, and is then written back to yp and mp. The
            ' next press continues from there.
            m = mp + 1
            If m > 12 Then

                m = 12
            End If
            d = 1
            badm()
            yp = y
            mp = m
        ElseIf horoskop = "tattwydzienne" Then

            y = yp
            m = mp

            ' Daily tattwas step from dp. Only 32 December is pulled back to 31. Other overflowing
            ' days are left to badd.
            d = dp + 1
            If d = 32 And m = 12 Then
                d = 31
            End If

            g = 0 : f = 0 : skd = 0 ' 0 bowiem odczyt parametrów jużnastąpił
            badd()

            ' Hiding and re-showing both forms makes frmTattwy open again with the new date.
            Hide()
            frmTattwy.Close()
            Show()
            frmTattwy.Show()
            Exit Sub

        ElseIf horoskop = "aspektyGraficzne" And bw = "3" Then
            y = Mid(ng, 41, 2) + Mid(ng, 51, 2)
            yp = y
            m = 1
            d = 1
            Beep()
        ElseIf horoskop = "domyGraficzne" And bw = "1" Then
            y = Mid(ng, 41, 2) + Mid(ng, 51, 2)
            yp = y
            m = 1
            d = 1
            Beep()
        ElseIf odkryj = "tranzyty" Or horoskop = "aspektyEfemTab" Then
            ' Nothing happens unless rw is 2. cykl selects the step: 5 for a month, 4 for a whole
            ' year from 1 January to 31 December, and 6 for a day.
            If rw <> 2 Then Exit Sub
            If cykl = 5 Then

                d = 1
                m = mk + 1

                If m = 13 Then
                    m = 12
                    y = yk
                    Beep()
                End If
                verdat()
                ' After verdat, dk takes wd rather than d, so the stored end day comes from
                ' verdat's result.
                dk = wd : mk = m : yk = y

            ElseIf cykl = 4 Then

                d = 1
                m = 1
                dk = 31
                mk = 12

                y = yk
                yk = y
                Beep()
            ElseIf cykl = 6 Then

                m = mk
                y = yk

                d = dk + 1
                If d = 32 And m = 12 Then
                    d = 31
                    Beep()
                End If

                badd()
                dk = d
                mk = m
                yk = y
            End If


            ' konty is cleared and partra emptied before the recalculation. Which aspects form
            ' runs depends on kw being 2 together with odkryj "tranzyty".
            konty = 0
            partra = Nothing
            If kw = 2 And odkryj = "tranzyty" Then
                frmAspektyK.TranAspekty()
            Else
                frmAspektyW.TranAspekty()
            End If
            Exit Sub


        ElseIf horoskop = "figuryTranzyt" Or horoskop = "figuryEfem" Then

            ' The figures views keep their date in dp, mp and yp. Each cycle below reads from and
            ' writes back to those three.
            d = dp : m = mp : y = yp
            If cykl = 6 Then
                d = d + 1

                If d = 32 And m = 12 Then
                    d = 31
                    Beep()
                End If
                badd()
                dp = d : mp = m : yp = y
            ElseIf cykl = 5 Then
                m = m + 1

                If m = 13 Then
                    m = 12
                    Beep()
                End If
                badm()
                dp = 1 : mp = m : yp = y
            ElseIf cykl = 4 Then

                ' For the yearly cycle, the stored date is set to 1 January of y and a beep
                ' sounds. The year itself is not changed here.
                yp = y : mp = 1 : dp = 1
                Beep()
            End If


            gFlag = 1
            frmFigury.obliczFigury()
            Exit Sub

        ElseIf Strings.Left(horoskop, 9) = "kalendarz" Then

            ' Calendar views always step one month from mp and yp, whatever cykl is.
            m = mp : y = yp
            m = m + 1

            If m = 13 Then
                m = 12
                Beep()
            End If
            badm()

            frmKalendarz.ObliczKalendarz()
            Exit Sub

        ElseIf odkryj = "graf" Then
            ' In this branch, partra ends as "graf0" or "graflong", depending on which sub-branch
            ' runs.
            partra = ""

            If Strings.Left(horoskop, 11) = "okresharmon" Then
                odkryj = wyraz
            Else
                odkryj = ""
            End If
            ' In the first sub-branch, ld flips between 0 and 1 on each press. It is forced to 0
            ' when lw is "o" and cww is "n".
            If (cw = "1" And ld = 0) Or lw = "o" Then

                If ld = 1 Or (lw = "o" And cww = "n") Then
                    ld = 0
                Else
                    ld = 1
                End If

                If cykl = 1 Then
                    ' The comparison is a Boolean, and True becomes -1 in arithmetic. So with lw
                    ' "f" and horoskop "cykle", ytd 2000 becomes 2100. In every other case ytd is
                    ' unchanged.
                    ytd = ytd - 100 * (lw = "f" And horoskop = "cykle")
                    mtd = 1
                ElseIf cykl = 2 Then
                    ytd = ytd - 25 * (lw = "f" And horoskop = "cykle")
                    mtd = 1
                ElseIf cykl = 3 Then
                    ytd = ytd - 12 * (lw = "f" And horoskop = "cykle")
                    mtd = 1
                ElseIf cykl = 4 Then

                    ' When ld is 1, the month jumps to 7. When ld is 0, the range returns to
                    ' January and the year may move by one.
                    If ld = 1 Then
                        mtd = 7
                    Else
                        mtd = 1
                        ytd = ytd - (lw = "f" And horoskop = "cykle")
                        Beep()
                    End If
                ElseIf cykl = 5 Then

                    If ld = 0 Then
                        mtd = mtd + 1
                        If mtd = 13 Then
                            mtd = 12
                            ytd = ytd - (lw = "f" And horoskop = "cykle")
                            Beep()
                        End If
                    End If

                    If lw = "o" Then
                        ' This is the Gregorian leap-year rule. It adds 1 for 2000 and 2024 but 0
                        ' for 1900. wdp then holds the length of month mtd, for example 29 for
                        ' February 2000.
                        If ytd / 4 = Int(ytd / 4) And Not (ytd / 100 = Int(ytd / 100) And Not ytd / 400 = Int(ytd / 400)) Then
                            wdp = 1
                        Else
                            wdp = 0
                        End If

                        If mtd = 2 Then
                            wdp = wdp + 28
                        ElseIf mtd = 4 Or mtd = 6 Or mtd = 9 Or mtd = 11 Then
                            wdp = wdp + 30
                        Else
                            wdp = wdp + 31
                        End If
                    End If

                ElseIf cykl = 6 Then

                    d = dtd + 1
                    m = mtd
                    y = ytd
                    ' At 31 December, d is set to 30 and the stored dtd, mtd and ytd stay as they
                    ' were. Otherwise the normalised day becomes the new stored date.
                    If dtd = 31 And mtd = 12 Then
                        Beep()
                        d = dtd - 1
                    Else
                        badd()
                        dtd = d
                        mtd = m
                        ytd = y
                    End If
                End If
                partra = "graf0"
            Else

                ' In the second sub-branch, the new date is built in y, m and d, then copied into
                ' ytd, mtd and dtd. For cycles 1 to 4, d is not set here, so dtd takes whatever d
                ' already held.
                If cykl = 1 Then

                    y = ytd - 100 * (lw = "f" And horoskop = "cykle")
                    m = 1
                ElseIf cykl = 2 Then

                    y = ytd - 25 * (lw = "f" And horoskop = "cykle")
                    m = 1
                ElseIf cykl = 3 Then

                    y = ytd - 12 * (lw = "f" And horoskop = "cykle")
                    m = 1
                ElseIf cykl = 4 Then

                    y = ytd - (lw = "f" And horoskop = "cykle")
                    m = 1
                ElseIf cykl = 5 Then
                    m = mtd + 1

                    If m = 13 Then
                        m = 12
                        y = ytd - (lw = "f" And horoskop = "cykle")
                        Beep()
                    End If
                ElseIf cykl = 6 Then

                    d = dtd + 1
                    m = mtd : y = ytd
                    If m = 12 And d = 32 Then
                        d = 31
                        Beep()
                    Else
                        badd()
                    End If
                End If

                ytd = y
                mtd = m
                dtd = d

                partra = "graflong"
            End If

        ElseIf odkryj = "aspektyHor" Then

            ij = 0 : ik3 = 0
            ' Hiding the menu item stops any further continuation for the horoscope aspects view.
            mnuKontynuacja.Visible = False
            konty = 1

        ElseIf Mid(odkryj, 1, 9) = "midpunkty" Then

            ' In the harmonic comparison, the three name lines of persons A and B swap places.
            ' Each press alternates which person is shown first.
            If kontharm = "t" AndAlso horoskop = "harmonpor" Then

                swapString(osobaA1, osobaB1)
                swapString(osobaA2, osobaB2)
                swapString(osobaA3, osobaB3)
            End If

        ElseIf horoskop = "dyrekMid" Or horoskop = "tranzMid" Or horoskop = "progrMid" Then

            ' kontharm toggles. Any value other than "n" becomes "n".
            If kontharm = "n" Then
                kontharm = "t"
            Else
                kontharm = "n"
            End If
            frmMidpunkty.obliczMidpunkty()
            Exit Sub

        ElseIf odkryj = "kółka" Then

            If horoskop = "harmonpor" Then
                ' Positions 1 to 18 of s1 and s2 are exchanged one by one, together with the name
                ' lines. This swaps the two charts in the wheel view.
                For Qi As Byte = 1 To 18
                    swap(s1(Qi), s2(Qi))
                Next Qi
                swapString(osobaA1, osobaB1)
                swapString(osobaA2, osobaB2)
                swapString(osobaA3, osobaB3)
            End If

        ElseIf odkryj = "diagram" Then
            konty = 1
        End If
        If horoskop = "tranzyty" Or (lw = "k" And Strings.Right(horoskop, 3) = "Tra") _
        Or Strings.Left(horoskop, 7) = "szukAsp" Or horoskop = "partner" Then
            ' The first continuation in a transit view turns "figury" into "figtra". That same
            ' press already adds 12 to lu, and each later press adds another 12.
            If odkryj = "figury" Then
                odkryj = "figtra"
            End If
            If odkryj = "figtra" Then
                lu = lu + 12
            End If
        ElseIf horoskop = "aspektyGraficzne" Then

            frmAspektyG.obliczAspektyGraficzne()
            Exit Sub
        ElseIf horoskop = "domyGraficzne" Then

            frmAspektyG.obliczDomyGraficzne()
            Exit Sub
        ElseIf horoskop = "retroPlanet" Then

            yp = yp
            frmAspektyG.obliczRetro()
            Exit Sub
        ElseIf horoskop = "biodynamika" Then

            ysol = ysol
            Beep()
        ElseIf Strings.Left(horoskop, 6) = "profek" Then

            yp = yp
            Beep()
            ' Only "profeksol" sets y and ysol from yp and recomputes through solar. The other
            ' profection views just beep.
            If horoskop = "profeksol" Then
                y = yp
                ysol = yp
                solar("")
            End If
        End If
        ' Branches that did not exit above are redrawn through frm1's repaint with wloz set again.
        wloz = True
        frm1.Refresh()

    End Sub
    ''' <summary>
    ''' Mirrors mnuFigury_Click but selects the "dyspozytorzy" display. Here derel moves from 1 to 3
    ''' whenever aw is "l", with no test on typ and no aspkont call.
    ''' </summary>
    Private Sub mnuDyspozytorzy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDyspozytorzy.Click
        If foremka = "GwiazdOpis" Then
            frmGwiazdOpis.Close()
        End If

        ToolTip = False

        odkryj = "dyspozytorzy"

        gFlag = 1
        If aw = "l" And derel = 1 Then
            derel = derel + 2
        End If
        wloz = True

        wpiszTytuł()

        frm1.Refresh()
    End Sub
End Class
