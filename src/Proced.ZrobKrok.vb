' Advances the shared date and time fields y, m, d, g, f and skd by krok units of the unit chosen
' by jedn, moving one unit per loop pass, then refreshes whichever chart or table the current
' horoskop and lw values select. In some modes the working fields are first loaded from the ypro
' to skdpro set and later written back to it. Each single-unit move is followed by the bad calls
' for the touched unit and every larger one, from smallest up. Most branches end by repainting
' frm1, but the first step in continuous mode resizes and centres the forms instead.
Partial Module Proced
    Public Sub ZrobKrok(ByVal graph As Graphics)
        ' wloz is False only in continuous mode. It is set before the krok = 0 exit, so even a
        ' zero step updates it.
        If odkryj = "ciagly" Then wloz = False Else wloz = True

        If lw = "o" Or horoskop = "partnerProg" Or lw = "j" Or horoskop = "tranzMid" Then
            ' In these modes the step works on the pro copy, so it is loaded here. Seconds are
            ' carried over only when liczSekundy is set; otherwise they start at zero.
            y = ypro : m = mpro : d = dpro : g = gpro : f = fpro
            If liczSekundy = True Then skd = skdpro Else skd = 0
        End If

        ' jbior keeps jd as it stood before the step.
        jbior = jd

        ' The sign of krok sets znakczas. Zero leaves the sub without moving any field or
        ' repainting.
        If krok > 0 Then
            znakczas = "góra"
        ElseIf krok < 0 Then
            znakczas = "dół"
        ElseIf krok = 0 Then
            Exit Sub
        End If

        zmiana = "h"

        If jedn = "r" Then
            ' The year moves by krok, and badd() then re-checks the day against that year.
            y = y + krok
            badd()
        ElseIf jedn = "m" Then
            ' Each pass moves the month by one within 1 to 12. At an edge the month stays and a
            ' beep sounds, but badm and badd still run. With m = 11 and krok = 3, the passes give
            ' 12, then a beep, then a beep.
            For i As Short = 1 To Math.Abs(krok)
                If krok > 0 And m < 12 Then
                    m = m + 1
                ElseIf krok < 0 And m > 1 Then
                    m = m - 1
                Else
                    Beep()
                End If
                badm()
                badd()
            Next i
        ElseIf jedn = "d" Then
            For i As Short = 1 To Math.Abs(krok)
                ' Days are blocked only at 1 January and 31 December. Crossing any other month
                ' boundary is left to badd, which runs after every single-day change.
                If krok > 0 And Not (m = 12 And d = 31) Then
                    d = d + 1
                ElseIf krok < 0 And Not (m = 1 And d = 1) Then
                    d = d - 1
                Else
                    Beep()
                End If
                badd()
            Next i
        ElseIf jedn = "g" Then
            For i As Short = 1 To Math.Abs(krok)
                ' Hours use the same edge rule as days, with the hour added to the test. badg runs
                ' before badd so the hour is settled before the day.
                If krok > 0 And Not (m = 12 And d = 31 And g = 23) Then
                    g = g + 1
                ElseIf krok < 0 And Not (m = 1 And d = 1 And g = 0) Then
                    g = g - 1
                Else
                    Beep()
                End If
                badg()
                badd()
            Next i
        ElseIf jedn = "f" Then
            For i As Short = 1 To Math.Abs(krok)
                ' Minutes add the minute to the edge test. On each pass badf, badg and badd run in
                ' order, from smallest unit up.
                If krok > 0 And Not (m = 12 And d = 31 And g = 23 And f = 59) Then
                    f = f + 1
                ElseIf krok < 0 And Not (m = 1 And d = 1 And g = 0 And f = 0) Then
                    f = f - 1
                Else
                    Beep()
                End If
                badf()
                badg()
                badd()
            Next i
        ElseIf jedn = "s" And liczSekundy = True Then
            ' Seconds move only when liczSekundy is set; otherwise jedn "s" changes no field, but
            ' everything below still runs. No seconds-level bad call exists here, so the chain
            ' starts at badf.
            For i As Short = 1 To Math.Abs(krok)
                If krok > 0 And Not (m = 12 And d = 31 And g = 23 And f = 59 And skd = 59) Then
                    skd = skd + 1
                ElseIf krok < 0 And Not (m = 1 And d = 1 And g = 0 And f = 0 And skd = 0) Then
                    skd = skd - 1
                Else
                    Beep()
                End If
                badf()
                badg()
                badd()
            Next i
        End If
        ' SprawdzStrefe(1) is skipped when lw is "j", "o" or "f", for harmondyr modes and for
        ' partnerProg.
        If lw <> "j" And lw <> "o" And lw <> "f" And Left(horoskop, 9) <> "harmondyr" And horoskop <> "partnerProg" Then
            SprawdzStrefe(1)
        End If


        If horoskop = "tranzyty" Then
            osoba1 = Nothing : datybiez() : osoba2 = databiez
            ' The first step while the menu reads "Zatrzymaj" switches to continuous mode. The
            ' forms are resized unless lupka is set, then centred. With pixX 1920 and width 810,
            ' Left is 555. The chart is painted after this tick: its paint waits in getCiagly for
            ' the next ticks, which do not come while this one runs.
            If odkryj = "" And frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then
                odkryj = "ciagly"
                If lupka = False Then
                    frm1.Height = 540 : frm1.Width = 790
                    frmAstrolog.Height = 610 : frmAstrolog.Width = 810
                End If
                frmAstrolog.Left = (pixX - frmAstrolog.Width) / 2 : frmAstrolog.Top = (pixY - frmAstrolog.Height) / 2
                frm1.Invalidate() : Exit Sub
            ElseIf odkryj <> "ciagly" Then
                ' Outside continuous mode each step repaints at once, because Refresh paints
                ' synchronously while Invalidate only queues a paint.
                frm1.Refresh() : Exit Sub
            End If
        ElseIf horoskop = "harmontra" Or Left(horoskop, 9) = "harmondyr" Then
            datybiez() : osoba2 = databiez
            ' Harmonic modes are recomputed by ZrobHarmon before the repaint.
            ZrobHarmon() : frm1.Refresh() : Exit Sub
        ElseIf horoskop = "dyrekMid" Or horoskop = "tranzMid" Or horoskop = "progrMid" Then
            ' The stepped values go back into the pro copy so that obliczMidpunkty reads the new
            ' date. This branch does not repaint frm1.
            ypro = y : mpro = m : dpro = d : gpro = g : fpro = f
            If liczSekundy = True Then skdpro = skd Else skdpro = 0
            frmMidpunkty.obliczMidpunkty() : Exit Sub
        ElseIf Left(horoskop, 5) = "progr" Or Left(horoskop, 5) = "dyrek" Or horoskop = "doradixu" Or horoskop = "partnerProg" Then
            If lw = "o" Or horoskop = "partnerProg" Or lw = "j" Then
                ' The pro copy loaded at the start is written back, so the next step continues
                ' from the new date.
                ypro = y : mpro = m : dpro = d : gpro = g : fpro = f
                If liczSekundy = True Then skdpro = skd Else skdpro = 0
            End If
            If odkryj = "" And frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then
                odkryj = "ciagly"
                If lupka = False Then
                    frm1.Height = 540 : frm1.Width = 790
                    frmAstrolog.Height = 610 : frmAstrolog.Width = 810
                End If
                frmAstrolog.Left = (pixX - frmAstrolog.Width) / 2 : frmAstrolog.Top = (pixY - frmAstrolog.Height) / 2
                frm1.Invalidate() : Exit Sub
            ElseIf odkryj <> "ciagly" Then
                frm1.Refresh() : Exit Sub
            End If
        ElseIf lw = "e" Then
            ' czasgw, domy and pozycje run before the labels are built. osoba3 gets ptw appended
            ' only when its trimmed value is not "Polska".
            horoskop = "przestrzen" : czasgw() : domy("") : pozycje("")
            osoba1 = "" : datybiez() : osoba2 = databiez
            osoba3 = mt : If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)
            frm1.Refresh() : Exit Sub
        ElseIf lw = "r" And aw = "f" Then
            ' AktForm is set and datajul runs before the date labels are built.
            AktForm = 1 : datajul() : datybiez() : osoba2 = databiez
            If odkryj = "" And frmAstrolog.mnuCiagly.Text = "Zatrzymaj" Then
                odkryj = "ciagly"
                If lupka = False Then
                    frm1.Height = 540 : frm1.Width = 790
                    frmAstrolog.Height = 610 : frmAstrolog.Width = 810
                End If
                frmAstrolog.Left = (pixX - frmAstrolog.Width) / 2 : frmAstrolog.Top = (pixY - frmAstrolog.Height) / 2
                frm1.Invalidate() : Exit Sub
            ElseIf odkryj <> "ciagly" Then
                frm1.Refresh() : Exit Sub
            End If
        ElseIf lw = "v" Then
            ' bw and astrokan are set before astrokarta runs, and frm1 is repainted afterwards.
            bw = "krok" : astrokan = "astrokar" : datybiez() : osoba2 = databiez
            astrokarta() : frm1.Refresh() : Exit Sub
        ElseIf lw = "f" Then
            ' In sfera mode the sphere is drawn on the passed graph when grafik is set; otherwise
            ' frmSferyczne rebuilds its table. Outside sfera, frm1 is repainted only when grafik
            ' is not True.
            If horoskop = "sfera" Then
                If grafik = True Then
                    sfera(graph)
                Else
                    frmSferyczne.sferaTab()
                End If
            Else
                If grafik <> True Then
                    frm1.Refresh() : Exit Sub
                End If
            End If
        End If
    End Sub
End Module
