' Builds one month of an astronomical calendar on this form. ObliczKalendarz sets the headings,
' places the day numbers in the 6×7 panTabela grid, clears the per-day tables, and then fills them
' by calling the eclipse and phase routines. After that it runs either the biodynamic chain, which
' includes ObliczWezel, or the ingress and aspect searches. Each event for day d goes into
' TABKDRUK(d, j), with its time in TABKDATA(d, j) and a kind code in TABKRODZ(d, j), while slot 0
' holds the day's entry count as text. The globals m, y, ved and horoskop change during the run
' and are restored before the final repaint.
Imports System.Math

Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-day table cleared here only in columns 1 to 12 for days 1 to 31.
    ''' </summary>
    Dim wpis(31, 20) As Int16
    ''' <summary>
    ''' Set false before the tables are rebuilt and true only after every calculation has finished,
    ''' just before the panel is refreshed.
    ''' </summary>
    Dim maluj As Boolean
    ''' <summary>
    ''' Per-day weight: an eclipse adds 2, each node event adds 1, and the tabIle counts are added
    ''' in the non-biodynamic branch.
    ''' </summary>
    Dim wpisDnia(31) As Byte
    ''' <summary>
    ''' Per-day count that is raised by 2 only on an eclipse day.
    ''' </summary>
    Dim tabPerD(31) As Byte
    ''' <summary>
    ''' Per-day counts added into wpisDnia after the aspect search.
    ''' </summary>
    Dim tabIle(31) As Int16
    ''' <summary>
    ''' Rows 1 and 2 hold day, hour and minute of the first and second whole-step node event of the
    ''' month; rows 3 and 4 do the same for half-step events.
    ''' </summary>
    Dim tabWez(4, 3) As Byte
    ''' <summary>
    ''' Number of node events found on each day, reset at the start of ObliczWezel.
    ''' </summary>
    Dim tabWezD(31) As Byte
    ''' <summary>
    ''' Indexed by lp: row 0 is eclipse type (1 or 2), row 1 the day, rows 2 and 3 hour and minute,
    ''' row 4 the kind code lk.
    ''' </summary>
    Dim tabZac(4, 5) As Integer

    Friend WithEvents lblKalendarz As Label
    Friend WithEvents lblData As Label
    Friend WithEvents lblOsoba As Label
    Friend WithEvents lblAyanamsa As Label
    Friend WithEvents panKalendarz As Panel

    ''' <summary>
    ''' Recomputes the whole month for the current m and y and the calendar type in horoskop, then
    ''' repaints the panel.
    ''' </summary>
    Sub ObliczKalendarz()
        Me.Cursor = Cursors.WaitCursor
        menuHide()
        frmAstrolog.mnuNowy.Visible = True
        frmAstrolog.mnuKontynuacja.Visible = True
        menuShow()
        maluj = False
        panKalendarz.Refresh()
        If horoskop = "kalendarz" Then
            lblKalendarz.Text = "KALENDARZ EFEMERYDALNY"
            lblOsoba.Text = Nothing
            lw = "f"
            ' Month names sit in miesiac as 11-character fields, so month m starts at 11*m-10; for
            ' m=3 that is character 23.
            formDruk = "Kalendarz efemerydalny " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y) & " " & mt
        ElseIf horoskop = "kalendarzTranzyt" Then
            lblKalendarz.Text = "KALENDARZ TRANZYTOWY"
            lblOsoba.Text = osobaA1 & "   " & osobaA2 & "   " & osobaA3
            lw = "t"
            formDruk = "Kalendarz tranzytowy " & nazwimieA & " " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y) & " " & mt
        ElseIf horoskop = "kalendarzBio" Then
            lblKalendarz.Text = "KALENDARZ BIODYNAMICZNY"
            lblOsoba.Text = "Zodiak " & zodtyp
            formDruk = "Kalendarz biodynamiczny " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y) & " " & mt & " zodiak " & zodtyp
        End If
        lblKalendarz.Text = lblKalendarz.Text & "  " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y)
        lblData.Text = mt & ", "
        ' Picks the time-scale wording. A whole or zero sc selects a 15-character name from cz at
        ' 15*sc+1 (sc=2 gives 31); a fractional sc is shown as a raw zone.
        If tetetka = "m" Or sc = "m" Then
            lblData.Text = lblData.Text & "czas miejscowy"
        ElseIf Val(tetka) > 0 Then
            lblData.Text = lblData.Text & "czas urzędowy"
        ElseIf tetetka = "n" Or sc = "0" Then
            lblData.Text = lblData.Text & "czas uniwersalny"
        ElseIf Val(sc) > 0 And Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
            lblData.Text = lblData.Text & "czas " & Trim(Mid(cz, CByte(15 * Val(sc) + 1), 15))
        Else
            lblData.Text = lblData.Text & "strefa czasowa " & sc
        End If
        ' A zero uniw marks the times as ephemeris time.
        If uniw = 0 Then
            lblData.Text = lblData.Text & " efem."
        End If
        lblData.Left = panKalendarz.Left + panKalendarz.Width - lblData.Width
        lblKalendarz.Refresh()
        lblOsoba.Refresh()
        lblData.Refresh()
        frmAstrolog.menuForm.Enabled = False
        frmAstrolog.menuForm.Refresh()

        ' ved may be forced on below for sidereal zodiacs, so its value is kept here and put back
        ' at the end.
        Dim vedy As Boolean
        vedy = ved

        d = 1
        ' The original month and year are kept in mpp and ypp because the search routines change m
        ' and y.
        mp = m
        Dim mpp As Integer
        mpp = mp
        yp = y
        Dim ypp As Integer
        ypp = yp
        datajul()
        ' And binds tighter than Or: sidereal mode is used for a biodynamic calendar with a
        ' constellational or fixed zodiac, or for the other calendars when ved is already on.
        If horoskop = "kalendarzBio" And (zodtyp = "konstelacyjny" Or zodtyp = "stały") Or ved = True And horoskop <> "kalendarzBio" Then
            ved = True
            ayanamsa()
            If lw = "t" Or horoskop = "kalendarzBio" Then
                lblAyanamsa.Left = lblOsoba.Left + lblOsoba.Width + 20
            Else
                lblAyanamsa.Left = lblKalendarz.Left
            End If
            lblAyanamsa.Text = "Ayanamsa "
            If ayan = "L" Then
                lblAyanamsa.Text = lblAyanamsa.Text & "Lahiri"
            ElseIf ayan = "K" Then
                lblAyanamsa.Text = lblAyanamsa.Text & "Krishnamurti"
            ElseIf ayan = "R" Then
                lblAyanamsa.Text = lblAyanamsa.Text & "B.V.Raman"
            ElseIf ayan = "F" Then
                lblAyanamsa.Text = lblAyanamsa.Text & "Fagan-Bradley"
            ElseIf ayan = "G" Then
                lblAyanamsa.Text = lblAyanamsa.Text & "Galactic Eq. 5°Sag"
            End If
            lblAyanamsa.Refresh()
            formDruk = formDruk & " " & lblAyanamsa.Text
        Else
            ved = False
        End If
        SprawdzDzienTygodnia(1, mp, yp) 'ustala dt - numer dnia tygodnia pierwszego dnia miesiąca; zakres grafików 0-6 czyli pn-nd
        ' A comparison gives -1 when true, so dt=0 becomes 0 - 7*(-1) = 7 and any other value
        ' stays unchanged.
        dt = dt - 7 * (dt = 0) 'ustala dt - numer dnia tygodnia pierwszego dnia miesiąca; zakres grafików 1-7 czyli nd-so
        verdat()
        'kasuje i tworzy tabelę
        Dim i As Byte
        Dim j As Byte
        For i = 0 To 5
            For j = 0 To 6
                panTabela(i, j) = Nothing
            Next j
        Next i
        'pobiera wymiary tabeli dla miesiąca
        Dim wi As Byte
        wi = wd
        ' Column is (dt+i-2) mod 7 and row is its quotient; with dt=3, day 1 lands in row 0,
        ' column 2 and day 6 in row 1, column 0.
        For i = 1 To wi
            ij = dt + i - 2 - 7 * Int((dt + i - 2) / 7)
            ik = Int((dt + i - 2) / 7)
            panTabela(ik, ij) = i.ToString
        Next i
        'kasowanie TABKDRUK, TABKDATA, wpisDnia, tabPerD, wpis
        For i = 1 To 31
            For j = 0 To 12
                TABKDRUK(i, j) = Nothing
                TABKDATA(i, j) = Nothing
            Next j
            wpisDnia(i) = 0
            tabPerD(i) = 0
            For j = 1 To 12
                wpis(i, j) = 0
            Next j
        Next i

        ' zac rows are cleared before obliczZacme fills them.
        For i = 1 To 5
            zac(0, i) = 0 'g. zaćmienia
            zac(1, i) = 0 'min. zaćmienia
            zac(2, i) = 0  'gau. zaćmienia
            zac(3, i) = 0 'zap. er
            zac(4, i) = 0 'zap. sz
        Next i

        aw = "6"
        obliczZacme()
        ' An eclipse always takes slot 1 and sets the count to 1, so it comes before any entry
        ' that later searches for the first empty slot.
        If lp = 1 Then 'zaćmienie Ks.Zacmienia
            TABKDRUK(d, 1) = "Zaćm.Ks. "
            TABKDRUK(d, 0) = "1"
            TABKRODZ(d, 1) = 1
            tabZac(0, lp) = 1
            tabZac(1, lp) = d
            wpisDnia(d) = wpisDnia(d) + 2
            tabPerD(d) = tabPerD(d) + 2
            tabZac(2, lp) = gp
            tabZac(3, lp) = fp
            tabZac(4, lp) = lk
            wyraz1 = wyraz
            ' The hour and minute each pick a two-character field from ng at 2*n+1.
            TABKDATA(d, 1) = Mid(ng, 2 * gp + 1, 2) & ":" & Mid(ng, 2 * fp + 1, 2)
            If lk = 1 Then
                wyraz2 = "półcieniowe"
            ElseIf lk = 2 Then
                wyraz2 = "częściowe"
            ElseIf lk = 3 Then
                wyraz2 = "całkowite"
            End If
        End If

        aw = "7"
        obliczZacme()
        If lp = 2 Then 'zaćmienie Słońca
            TABKDRUK(d, 1) = "Zaćm.Sł. "
            TABKDRUK(d, 0) = "1"
            TABKRODZ(d, 1) = 2
            tabZac(0, lp) = 2
            tabZac(1, lp) = d
            wpisDnia(d) = wpisDnia(d) + 2
            tabPerD(d) = tabPerD(d) + 2
            tabZac(2, lp) = gp
            tabZac(3, lp) = fp
            tabZac(4, lp) = lk
            wyraz3 = wyraz
            TABKDATA(d, 1) = Mid(ng, 2 * gp + 1, 2) & ":" & Mid(ng, 2 * fp + 1, 2)
            If lk = 0 Then
                wyraz4 = "częściowe"
            ElseIf lk = 1 Then
                wyraz4 = "obrączkowe"
            ElseIf lk = 2 Then
                wyraz4 = "całkowite"
            End If
        End If
        ' d is reset because the eclipse search leaves it at the eclipse day.
        d = 1
        obliczFazy()
        If horoskop = "kalendarzBio" Then 'kalendarz biodynamiczny
            ObliczOrbite() 'kalendarz biodynamiczny
            ObliczWZKsiezyc()
            ' horoskop is set again so that obliczDeklinacje and the later calls see the
            ' biodynamic value whatever the earlier calls left in it.
            horoskop = "kalendarzBio"
            obliczDeklinacje()
            ObliczWezel()  'wypełnia tablice TABKDRUK
            obliczKulminacje()
            biodynamika()  'wypełnia linie
        Else
            aw = "5"
            szukajIngresu()
            aw = "4"
            szukajAspekty()
            For i = 1 To 31
                wpisDnia(i) = wpisDnia(i) + tabIle(i)
            Next i

        End If

        aw = "16"
        ' Globals are restored before the repaint so that the headings and later runs use the
        ' requested month, year and ved setting.
        maluj = True
        d = 1
        mp = mpp
        m = mp
        yp = ypp
        y = yp
        g = 0
        f = 0
        ved = vedy
        maluj = True
        panKalendarz.Refresh()
        frmAstrolog.menuForm.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Finds the month's node events by stepping u23 in halves through a periodic series for jde.
    ''' Whole values of u23 are stored as "/" with kind 13 and half values as "3" with kind 14, each
    ''' in the first free slot of the event's day.
    ''' </summary>
    Private Sub ObliczWezel()
        Dim y23 As Boolean
        Dim y49 As Boolean
        Dim u23 As Single
        Dim t3 As Double
        Dim e As Double
        Dim w As Double
        Dim s As Double
        Dim ww As Double
        Dim na As Double
        Dim na1 As Double
        Dim na2 As Double
        Dim i As Byte
        Dim j As Short
        y23 = False
        y49 = False
        y = yp
        ' u23 counts periods from an epoch at 13.4223 per year; for y=2024, 23.95*13.4223 ≈
        ' 321.46, so the loop starts at 320.5, just before the year.
        u23 = (y - 2000.05) * 13.4223
        u23 = Int(u23) - 0.5
        For i = 1 To 31
            tabWezD(i) = 0
        Next i
        Do While y <= yp
            ' t3 is u23 expressed in units of 1342.23, which is 100 of the yearly period count.
            t3 = u23 / 1342.23
            'wspałczynnik ekscentryczności
            e = 1 - 0.002516 * t3 - 0.0000074 * t3 * t3
            'średnia anomalia słońca
            w = 17.4006 + 26.8203725 * u23 + 0.0000999 * t3 * t3 + 0.00000006 * t3 * t3 * t3
            ' Subtracting 360*Int(x/360) brings each angle into 0 to 360; Int rounds down, so
            ' negative values also wrap.
            w = w - 360 * Int(w / 360)
            'średnia anomalia Księżyca
            s = 38.3776 + 355.52747322 * u23 + 0.0123577 * t3 * t3 + 0.000014628 * t3 * t3 * t3 - 0.000000069 * t3 * t3 * t3 * t3
            s = s - 360 * Int(s / 360)
            ww = 183.638 + 331.73735691 * u23 + 0.0015057 * t3 * t3 + 0.00000209 * t3 * t3 * t3 - 0.00000001 * t3 * t3 * t3 * t3
            ww = ww - 360 * Int(ww / 360)
            na = 123.9767 - 1.44098949 * u23 + 0.0020625 * t3 * t3 + 0.00000214 * t3 * t3 * t3 - 0.000000016 * t3 * t3 * t3 * t3
            na = na - 360 * Int(na / 360)
            na1 = 299.75 + 132.85 * t3 - 0.009173 * t3 * t3
            na1 = na1 - 360 * Int(na1 / 360)
            na2 = na + 272.75 - 2.3 * t3
            na2 = na2 - 360 * Int(na2 / 360)
            'correction to jde for each term
            jde = 2451565.1619 + 27.212220817 * u23 + 0.0002572 * t3 * t3 + 0.000000021 * t3 * t3 * t3 - 0.000000000088 * t3 * t3 * t3 * t3 _
                - 0.4721 * Sin(s * q) - 0.1649 * Sin(2 * ww * q) - 0.0868 * Sin((2 * ww - s) * q) + 0.0084 * Sin((2 * ww + s) * q) _
                - 0.0083 * e * Sin((2 * ww - w) * q) - 0.0039 * e * Sin((2 * ww - w - s) * q) + 0.0034 * Sin(2 * s * q) _
                - 0.0031 * Sin(2 * (ww - s) * q) + 0.003 * e * Sin((2 * ww + w) * q)
            jde = jde + 0.0028 * e * Sin((w - s) * q) + 0.0026 * e * Sin(w * q) + 0.0025 * Sin(4 * ww * q) + 0.0024 * Sin(ww * q) _
                + 0.0022 * e * Sin((w + s) * q) + 0.0017 * Sin(na * q) + 0.0014 * Sin((4 * ww - s) * q) + 0.0005 * e * Sin((2 * ww + w - s) * q) _
                + 0.0004 * e * Sin((2 * ww - w + s) * q) - 0.0003 * e * e * Sin(2 * (ww - w) * q) + 0.0003 * e * Sin((4 * ww - w) * q) _
                + 0.0003 * Sin(na1 * q) + 0.0003 * Sin(na2 * q)
            jd = jde
            If unic = 1 Then
                dete()
            End If
            ' The loop ends once the y left by datakal exceeds yp. Only events whose date falls in
            ' year yp and month mp are recorded.
            datakal(1)
            If y = yp Then
                datakal(5)
                If m = mp Then
                    ' Because u23 starts on a half and moves in steps of 0.5, it is always either
                    ' whole or half, and these exact tests pick the event kind.
                    If u23 = Int(u23) Then
                        ' y23 separates the first whole-step event of the month from the second;
                        ' at most two fit in 31 days.
                        If y23 = False Then
                            tabWez(1, 1) = d
                            tabWez(1, 2) = g
                            tabWez(1, 3) = f

                            For j = 1 To 12
                                ' If all 12 slots are taken the entry is dropped, but wpisDnia and
                                ' tabWezD are still raised below.
                                If TABKDRUK(d, j) = Nothing Then
                                    TABKDRUK(d, j) = "/"
                                    ik = TABKDRUK(d, 0)
                                    TABKDRUK(d, 0) = (ik + 1).ToString
                                    TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                                    TABKRODZ(d, j) = 13
                                    Exit For
                                End If
                            Next j
                            y23 = True
                        Else
                            tabWez(2, 1) = d
                            tabWez(2, 2) = g
                            tabWez(2, 3) = f

                            For j = 1 To 12
                                If TABKDRUK(d, j) = Nothing Then
                                    TABKDRUK(d, j) = "/"
                                    ik = TABKDRUK(d, 0)
                                    TABKDRUK(d, 0) = (ik + 1).ToString
                                    TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                                    TABKRODZ(d, j) = 13
                                    Exit For
                                End If
                            Next j
                        End If
                        wpisDnia(d) = wpisDnia(d) + 1
                        tabWezD(d) = tabWezD(d) + 1
                    ElseIf u23 = Int(u23) + 0.5 Then
                        ' y49 plays the same role for the half-step events, filling rows 3 and 4
                        ' of tabWez.
                        If y49 = False Then
                            tabWez(3, 1) = d
                            tabWez(3, 2) = g
                            tabWez(3, 3) = f
                            For j = 1 To 12
                                If TABKDRUK(d, j) = Nothing Then
                                    TABKDRUK(d, j) = "3"
                                    ik = TABKDRUK(d, 0)
                                    TABKDRUK(d, 0) = (ik + 1).ToString
                                    TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                                    TABKRODZ(d, j) = 14
                                    Exit For
                                End If
                            Next j
                            y49 = True
                        Else
                            tabWez(4, 1) = d
                            tabWez(4, 2) = g
                            tabWez(4, 3) = f
                            For j = 1 To 12
                                If TABKDRUK(d, j) = Nothing Then
                                    TABKDRUK(d, j) = "3"
                                    ik = TABKDRUK(d, 0)
                                    TABKDRUK(d, 0) = (ik + 1).ToString
                                    TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                                    TABKRODZ(d, j) = 14
                                    Exit For
                                End If
                            Next j
                        End If
                        wpisDnia(d) = wpisDnia(d) + 1
                        tabWezD(d) = tabWezD(d) + 1
                    End If
                End If
            End If

            u23 = u23 + 0.5


        Loop
    End Sub


End Class
