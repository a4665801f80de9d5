Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ' Perigees (rows 1, 2) and apogees (rows 3, 4) of the month: day, hour, minute.
    Private tabPer(4, 3) As Byte

    ''' <summary>
    ''' Looks for an eclipse of the kind aw ("6" the Moon, "7" the Sun) in month mp of year yp,
    ''' through the date-range mode of zacma (bw = "anelek", dates kept in pazac). lp is 1 for a
    ''' lunar and 2 for a solar eclipse in the month, else 0; d, gp and fp give its local day, hour
    ''' and minute, and lk its kind.
    ''' </summary>
    Private Sub obliczZacme()
        Dim bwPam As String = bw, lwPam As String = lw, scPam As String = sc, rodzaj As String = aw
        y = yp : m = mp : d = 1 : g = 0 : f = 0 : sc = "0"
        datajul() : jdpam = jd : jd3 = jd + wd
        y = yp : m = mp
        ' zacma computes the kind of a lunar eclipse only with lw = "f".
        bw = "anelek" : lw = "f" : zw = "" : lp = 0
        Using b As New Bitmap(1, 1), gr As Graphics = Graphics.FromImage(b)
            zacma("kalendarz", gr)
        End Using
        bw = bwPam : lw = lwPam : aw = rodzaj : sc = scPam
        If lp > 0 Then
            jd = pazac(1)
            If unic = 1 Then dete()
            datakal(5)
            gp = g : fp = f
            If rodzaj = "6" Then lp = 1 Else lp = 2
        End If
        y = yp : m = mp
    End Sub

    ''' <summary>
    ''' Finds the new moon, first quarter, full moon and last quarter of month mp: the elongation of
    ''' the Moon is followed in steps of 6 hours and each crossing of a multiple of 90 degrees is
    ''' halved down to the minute. Each phase goes on its local day into zac (day, hour, minute,
    ''' phase 0-3; lpzac of them) and, unless an eclipse has the day, into TABKDRUK / TABKDATA /
    ''' TABKRODZ (kind 3 + phase).
    ''' </summary>
    Private Sub obliczFazy()
        Dim nazwa() As String = {"Nów ", "I kwadra ", "Pełnia ", "III kwadra "}
        Dim t, t0, t1, tm, j As Integer, e0, e1 As Double, faza As Short
        Dim koniec As Integer = 1440 * wd + 720
        lpzac = 0
        e0 = elongacja(-720)
        For t = -360 To koniec Step 360
            e1 = elongacja(t)
            If Int(e1 / 90) <> Int(e0 / 90) Then
                faza = CShort(Int(e1 / 90))
                t0 = t - 360 : t1 = t
                Do While t1 - t0 > 1
                    tm = (t0 + t1) \ 2
                    If Int(elongacja(tm) / 90) = faza Then t1 = tm Else t0 = tm
                Loop
                elongacja(t1)
                datakal(5)
                If y = yp And m = mp Then
                    lpzac += 1
                    zac(1, lpzac) = d : zac(2, lpzac) = g : zac(3, lpzac) = f : zac(4, lpzac) = faza
                    ' On an eclipse day (the eclipse holds the day's first entry) the eclipse takes
                    ' the phase's place in the cell, as rysujTabele draws it.
                    If Not (TABKDRUK(d, 1) <> Nothing And TABKRODZ(d, 1) < 3) Then
                        For j = 1 To 12
                            If TABKDRUK(d, j) = Nothing Then
                                TABKDRUK(d, j) = nazwa(faza)
                                TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                                TABKRODZ(d, j) = 3 + faza
                                TABKDRUK(d, 0) = (Val(TABKDRUK(d, 0)) + 1).ToString
                                Exit For
                            End If
                        Next
                        wpisDnia(d) = wpisDnia(d) + 1
                    End If
                End If
            End If
            e0 = e1
        Next
        y = yp : m = mp : d = 1 : g = 0 : f = 0
    End Sub

    ''' <summary>
    ''' Perigee and apogee of the Moon in month mp: the Moon's distance R(2) is followed in steps of
    ''' 6 hours and each turn from falling to rising (perigee) or rising to falling (apogee) is
    ''' narrowed down to the minute. Perigees go to rows 1 and 2 of tabPer, apogees to rows 3 and 4
    ''' (day, hour, minute), and each to its day as "Pg" (kind 7) or "Ag" (kind 8).
    ''' </summary>
    Private Sub ObliczOrbite()
        Dim t, t0, t1, t2, j As Integer, r0, r1, r2 As Double, rodzaj As Short
        For j = 1 To 4 : tabPer(j, 1) = 0 : tabPer(j, 2) = 0 : tabPer(j, 3) = 0 : Next
        r0 = odleglosc(-1080) : r1 = odleglosc(-720)
        For t = -360 To 1440 * wd + 720 Step 360
            r2 = odleglosc(t)
            If (r1 < r0) = (r1 < r2) Then
                If r1 < r0 Then rodzaj = 1 Else rodzaj = 3
                t0 = t - 720 : t2 = t
                Do While t2 - t0 > 2
                    t1 = (t0 + t2) \ 2
                    If (odleglosc(t1) < odleglosc(t1 + 1)) = (rodzaj = 1) Then t2 = t1 + 1 Else t0 = t1
                Loop
                odleglosc(t0)
                datakal(5)
                If y = yp And m = mp Then
                    If tabPer(rodzaj, 1) > 0 Then rodzaj += 1
                    tabPer(rodzaj, 1) = d : tabPer(rodzaj, 2) = g : tabPer(rodzaj, 3) = f
                    If rodzaj < 3 Then wpisz("Pg ", 7) Else wpisz("Ag ", 8)
                    tabPerD(d) = tabPerD(d) + 1
                End If
            End If
            r0 = r1 : r1 = r2
        Next
        y = yp : m = mp : d = 1 : g = 0 : f = 0
    End Sub

    ''' <summary>
    ''' Upper culmination of the Moon on each day of month mp: the hour angle (local sidereal time
    ''' lc less the Moon's right ascension) is followed hour by hour and its passage through 0 is
    ''' halved down to the minute. tabKul(d, 1) and (d, 2) hold the local hour and minute, 100 on
    ''' the day without a culmination.
    ''' </summary>
    Private Sub obliczKulminacje()
        Dim t, t0, t1, tm As Integer, h0, h1 As Double
        For t = 0 To 31 : tabKul(t, 1) = 100 : tabKul(t, 2) = 100 : Next
        h0 = katGodzinny(-720)
        For t = -660 To 1440 * wd + 720 Step 60
            h1 = katGodzinny(t)
            If h0 < 0 And h1 >= 0 Then
                t0 = t - 60 : t1 = t
                Do While t1 - t0 > 1
                    tm = (t0 + t1) \ 2
                    If katGodzinny(tm) < 0 Then t0 = tm Else t1 = tm
                Loop
                katGodzinny(t1)
                datakal(5)
                If y = yp And m = mp Then tabKul(d, 1) = g : tabKul(d, 2) = f
            End If
            h0 = h1
        Next
        y = yp : m = mp : d = 1 : g = 0 : f = 0
    End Sub

    ''' <summary>
    ''' The Moon's passages into the next sign of the biodynamic zodiac of zodtyp (the boundaries
    ''' Proced.biodynamika draws) in month mp. tabZna(d, 1) gets the element entered (1 fruit,
    ''' 2 root, 3 flower, 4 leaf), (d, 2) and (d, 3) the local hour and minute, (d, 4) the sign; row
    ''' 0 holds the element in force when the month begins. Each day gets its line (kind 16), with
    ''' "Bw" and the sign entered on the days of a passage.
    ''' </summary>
    Private Sub biodynamika()
        Dim t, t0, t1, tm, j As Integer, z0, z1 As Short
        Dim ayanPam As String = ayan
        For j = 0 To 31 : tabZna(j, 1) = 0 : tabZna(j, 2) = 0 : tabZna(j, 3) = 0 : tabZna(j, 4) = 0 : Next
        ayan = "F"
        z0 = znakBio(-720)
        tabZna(0, 1) = (z0 - 1) Mod 4 + 1
        For t = -660 To 1440 * wd + 720 Step 60
            z1 = znakBio(t)
            If z1 <> z0 Then
                t0 = t - 60 : t1 = t
                Do While t1 - t0 > 1
                    tm = (t0 + t1) \ 2
                    If znakBio(tm) = z0 Then t0 = tm Else t1 = tm
                Loop
                czasMiesiaca(t1)
                datakal(5)
                If y = yp And m = mp Then
                    tabZna(d, 1) = (z1 - 1) Mod 4 + 1 : tabZna(d, 2) = g : tabZna(d, 3) = f : tabZna(d, 4) = z1
                ElseIf y < yp Or y = yp And m < mp Then
                    tabZna(0, 1) = (z1 - 1) Mod 4 + 1
                End If
            End If
            z0 = z1
        Next
        ayan = ayanPam
        For d = 1 To wd
            If tabZna(d, 1) > 0 Then
                g = tabZna(d, 2) : f = tabZna(d, 3)
                wpisz("Bw" & Mid(zzod4, tabZna(d, 4), 1), 16)
            Else
                For j = 1 To 12
                    If TABKDRUK(d, j) = Nothing Then
                        TABKDRUK(d, j) = "" : TABKDATA(d, j) = "" : TABKRODZ(d, j) = 16
                        TABKDRUK(d, 0) = (Val(TABKDRUK(d, 0)) + 1).ToString
                        Exit For
                    End If
                Next
            End If
        Next
        y = yp : m = mp : d = 1 : g = 0 : f = 0
    End Sub

    ''' <summary>
    ''' Enters tekst with the time g:f as kind rodzaj in the first free of the 12 slots of day d, and
    ''' counts it in wpisDnia.
    ''' </summary>
    Private Sub wpisz(ByVal tekst As String, ByVal rodzaj As Short)
        For j As Integer = 1 To 12
            If TABKDRUK(d, j) = Nothing Then
                TABKDRUK(d, j) = tekst
                TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                TABKRODZ(d, j) = rodzaj
                TABKDRUK(d, 0) = (Val(TABKDRUK(d, 0)) + 1).ToString
                Exit For
            End If
        Next
        wpisDnia(d) = wpisDnia(d) + 1
    End Sub

    ''' <summary>
    ''' Sets y, m, d, g and f to t minutes of universal time after the start of month mp of year yp
    ''' (t may be negative or run past the month), and computes the Sun and the Moon for that time.
    ''' </summary>
    Private Sub czasMiesiaca(ByVal t As Integer)
        Dim dni As Integer = CInt(Math.Floor(t / 1440))
        y = yp : m = mp : d = 1 + dni : g = (t - 1440 * dni) \ 60 : f = (t - 1440 * dni) Mod 60 : sc = "0"
        czasgw() : pozycje2(1, 0) : pozycje2(2, 0)
    End Sub

    ''' <summary>Elongation of the Moon from the Sun, 0 to 360 degrees, at t (see czasMiesiaca).</summary>
    Private Function elongacja(ByVal t As Integer) As Double
        czasMiesiaca(t)
        Return s(2) - s(1) - 360 * Int((s(2) - s(1)) / 360)
    End Function

    ''' <summary>Distance R(2) of the Moon at t.</summary>
    Private Function odleglosc(ByVal t As Integer) As Double
        czasMiesiaca(t)
        Return R(2)
    End Function

    ''' <summary>Hour angle of the Moon at t, -180 to 180 degrees, positive west of the meridian.</summary>
    Private Function katGodzinny(ByVal t As Integer) As Double
        czasMiesiaca(t)
        Dim rekt As Double = Math.Atan2(Math.Sin(z(2) * q) * Math.Cos(eps) - Math.Tan(va(2) * q) * Math.Sin(eps), Math.Cos(z(2) * q)) / q
        Dim h As Double = lc - rekt
        Return h - 360 * Math.Floor((h + 180) / 360)
    End Function

    ''' <summary>
    ''' Sign 1 to 12 of the Moon at t in the biodynamic zodiac: the constellation boundaries of
    ''' Proced.biodynamika for "konstelacyjny", otherwise signs of 30 degrees; sidereal
    ''' (Fagan-Bradley) while ved is set.
    ''' </summary>
    Private Function znakBio(ByVal t As Integer) As Short
        Dim granice() As Double = {29.08, 53.46, 90.43, 118.25, 138.18, 174.15, 217.8, 241.14, 266.6, 299.71, 327.88, 351.57}
        czasMiesiaca(t)
        Dim w As Double = z(2)
        If ved Then ayanamsa() : w = w - aya
        If zodtyp = "konstelacyjny" Then w = w + 24.99
        w = w - 360 * Int(w / 360)
        If zodtyp <> "konstelacyjny" Then Return CShort(Int(w / 30) + 1)
        For k As Short = 12 To 1 Step -1
            If w >= granice(k - 1) Then Return k
        Next
        Return 12
    End Function

End Class
