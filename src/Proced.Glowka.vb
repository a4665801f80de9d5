' Provides helpers for drawing chart pages. fnx and fny turn a radius and an angle into x/y
' offsets on the shared screen scale, gdwa adds the entered clock time to the Julian date and
' derives day and century counts, and glowka sets page scale and origin for printing before
' choosing which header and body routines run. getstring and getCiagly hold control in DoEvents
' loops on the shared gFlag, so handlers elsewhere decide when drawing continues or stops.
' frmMenuHide and frmMenuShow toggle the main form's menus and panel around those phases.
Partial Module Proced

    ''' <summary>
    ''' The angle w*q goes to Math.Sin in radians. Together with fny this puts angle 0 straight
    ''' above the centre, and because screen y grows downward larger angles turn clockwise: at w*q =
    ''' π/2 the point is (o, 0).
    ''' </summary>
    Public Function fnx(ByVal o As Double, ByVal w As Double) As Double
        Dim p As Double
        p = o * Math.Sin(w * q)
        fnx = p
    End Function
    Public Function fny(ByVal o As Double, ByVal w As Double) As Double
        Dim p As Double
        ' The skalaX/skalaY factor keeps circles round when the two axes are scaled differently,
        ' and the minus sign puts angle 0 above the centre.
        p = -o * skalaX / skalaY * Math.Cos(w * q)
        fny = p
    End Function
    Public Sub frmMenuHide()
        'menu aktywnego formularza Hide
        frmAstrolog.menuAstrolog1.Visible = False
        frmAstrolog.menuAstrolog2.Visible = False
        frmAstrolog.menuForm.Visible = False
        frmAstrolog.menuHarmon.Visible = False
        frmAstrolog.Panel1.Visible = False
        ' The orbit animation stops with its panel: its ticks set the shared skalaX/skalaY.
        frmAstrolog.Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Restores only the two astrolog menus and Panel1, so menuForm and menuHarmon stay hidden and
    ''' Timer2 is not restarted here.
    ''' </summary>
    Public Sub frmMenuShow()
        'menu aktywnego formularza Show
        With frmAstrolog
            .menuAstrolog1.Visible = True
            .menuAstrolog2.Visible = True
            .Panel1.Visible = True
        End With


    End Sub

    ''' <summary>
    ''' Adds the day fraction of the entered time to jd, so jd must hold the date at 0h and gdwa
    ''' must run once per date, because a second call adds the time again.
    ''' </summary>
    Public Sub gdwa()
        ' With sc = "m" the offset lh is lm divided by 15, at 15 units per hour as for degrees of
        ' longitude. Otherwise sc is parsed as hours, and Val yields 0 for text it cannot read.
        If sc = "m" Then lh = lm / 15 Else lh = Val(sc)
        If liczSekundy Then
            ' g2 is the same hour count scaled by the sidereal-to-solar ratio. For example, g =
            ' 12, f = 30 and lh = 1 give 11.5 h, so g0 = 0.4791667 and g2 ≈ 11.5315.
            g0 = (g - lh + f / 60 + skd / 3600) / 24 : g2 = (g - lh + f / 60 + skd / 3600) * 1.00273790935
        Else
            g0 = (g - lh + f / 60) / 24 : g2 = (g - lh + f / 60) * 1.00273790935
        End If
        jd = jd + g0
        If sc = "m" And cmp Then rownanieCzasu(2)
        ' v counts days from JD 2451545 (J2000.0), and tn converts them to Julian centuries of
        ' 36525 days.
        v = jd - 2451545
        tn = v / 36525
    End Sub

    Public Sub getCiagly(graph As Graphics)

        'obróć wykresy ciagłe w orientacji poziomej
        If Not rektkol Then
            ' The shift of 5 applies only when odkryj is already "ciagly", which happens on a
            ' repeat call because the line below sets it after the first translation. Otherwise
            ' the on-screen shift is 68 scaled by skalaX.
            If lupka And (horoskop = "horefemer" Or lw = "t" Or lw = "o" Or lw = "j") And odkryj = "ciagly" Then
                graph.TranslateTransform(5, 0)
            ElseIf orient And Not drukuj Then
                graph.TranslateTransform(68 * skalaX, 0)

            End If
            odkryj = "ciagly"
        End If

        amaxOld = amaxDor
        wloz = True

        ' gFlag acts as a three-state signal: 1 waits here while events are pumped, 0 (or dyn = 0
        ' without rektkol) ends the loop, and any other value draws one more increment with
        ' dorysuj and then waits again.
        Do
            Dim licznik As Integer = 1
            While gFlag = 1 And (dyn = 1 Or rektkol)
                licznik += 1
                If licznik = 999 Then licznik = 1
                System.Windows.Forms.Application.DoEvents()
            End While
            If gFlag = 0 Or (dyn = 0 And Not rektkol) Then
                ' Undoes the translation only for the on-screen horizontal case.
                If orient And Not drukuj Then
                    graph.ResetTransform()
                End If
                Exit Sub
            End If
            dorysuj(graph)
            gFlag = 1
        Loop
    End Sub

    ''' <summary>
    ''' Pauses until an event handler changes gFlag from 1, offering the Kontynuacja menu meanwhile.
    ''' Outside the editor, the cursor and menus go back to the busy state afterwards.
    ''' </summary>
    Public Sub getstring()
        gFlag = 1
        Dim licznik As Integer = 1
        If horoskop <> "edytor" Then
            frmAstrolog.Cursor = Cursors.Default
            frmAstrolog.mnuKontynuacja.Visible = True
            frmAstrolog.mnuKontynuacja.Text = "Kontynuacja"
            menuTak()
            frmAstrolog.menuForm.Enabled = True
        End If

        While gFlag = 1
            If gFlag = 1 Then
                licznik += 1
                If licznik = 999 Then licznik = 1
                System.Windows.Forms.Application.DoEvents()
            Else
                odkryjold = odkryj
                odkryj = "kontynuacja"
                Exit While
            End If
        End While

        If horoskop <> "edytor" Then
            frmAstrolog.Cursor = Cursors.WaitCursor
            frmAstrolog.mnuKontynuacja.Visible = False
            menuNie()
            frmAstrolog.menuForm.Enabled = False
        End If


    End Sub


    Public Sub glowka(graph As Graphics)

        If drukujPoziom Then
            If Not pdf Then
                skalaX = 0.8446909446671389#
                ' CShort(True) is -1 in VB, so each true condition enlarges the denominator. With
                ' none true the scale is 756/540 = 1.4, the lw group alone gives 756/660 ≈ 1.145,
                ' grafik alone gives 756/720 = 1.05, and both give 756/840 = 0.9.
                skalaY = 756 / (540 - CShort(lw = "@" Or lw = "3" Or lw = "v") * 120 - CShort(grafik) * 180)
            Else
                skalaX = 0.9247227299942546#
                skalaY = skalaX
                pisak = New Pen(Color.Gray, 1.0!)
                pisak.DashStyle = Drawing2D.DashStyle.Dash
                graph.DrawRectangle(pisak, 1, 145, 1166, 540)
            End If

        End If

        ' Runs after the horizontal-print block, so when drukuj is also true it overrides that
        ' scale with 1:1.
        If drukuj Then  'jesli drukujemy
            skalaX = 1.0# : skalaY = 1.0#

            ' The x offset is 74, or 18 for lw = "v" in horizontal orientation, because
            ' CShort(True) = -1.
            graph.TranslateTransform(74 + 56 * CShort(lw = "v" And orient), 96)
        ElseIf drukujPoziom Then
            ' Without PDF this shifts by (25, 20), and with PDF by (5, 0). The next translation
            ' adds 166 downward in both cases.
            graph.TranslateTransform(5 - 20 * CShort(Not pdf), -20 * CShort(Not pdf))
            graph.TranslateTransform(0, 166)
        ElseIf lupka Then
            graph.TranslateTransform(5, 0)
        ElseIf orient And Not drukuj And Not (lw = "@" Or okresowe = "t" Or horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or (lw = "m" And sortuj) Or odkryj = "ciagly" Or lw = "v") Then
            graph.TranslateTransform(5, 0)
        ElseIf lw <> "v" And Not grafik Then
            graph.TranslateTransform(68, 0)
        End If

        wpiszTytuł()
        bmtx = 0 : bmty = 0   'poczatek rysowania w bitmapie ()
        AktForm = 1
        hSize(10) : hName("Arial") : kredka(16)
        ' The row becomes 7 in on-screen horizontal orientation and is 1 otherwise.
        hlocate(1, 1 - 6 * CShort(orient And Not drukuj))
        fontStyl = FontStyle.Regular
        ' VB's And binds tighter than Or, so each And pair here forms one test. Any match hands
        ' the whole page to glowka1 without the glowka2 header.
        If (odkryj = "figury" Or odkryj = "figtra" Or odkryj = "dyspozytorzy" Or odkryj = "sabiany" Or odkryj = "stopLeon" Or odkryj = "persona" And horoskop = "persona" Or odkryj = "aspektyHor" Or horoskop = "figuryTranzyt" Or horoskop = "midpunktyRad" Or Left(horoskop, 6) = "harmon" And (odkryj = "sort" Or odkryj = "midpunktysort" Or odkryj = "kółka" Or odkryj = "diagram")) Or horoskop = "biodynamika" Or horoskop = "biorytmy" Or (lw = "x" And Mid(odkryj, 1, 4) = "druk") Then glowka1(graph) : Exit Sub
        ' These modes get glowka2 only, and every other case falls through to glowka2 followed by
        ' glowka3.
        If lw = "@" Or okresowe = "t" Or lw = "f" And (aw = "2" Or aw = "3" Or aw = "4" And horoskop = "krysztaly" Or aw = "8" Or aw = "9" Or aw = "11" Or aw = "15" Or aw = "19" Or aw = "20") Or horoskop = "profekcja" Or horoskop = "profeksol" Or horoskop = "antiscia" Or lw = "e" Or horoskop = "mundoskop" Or horoskop = "tmundoskop" Or lw = "z" Or horoskop = "tranzegar" Or horoskop = "kontaktzegar" Or horoskop = "elekcja" Or horoskop = "pusty" And odkryj = "Elekcja" Or lw = "v" Or horoskop = "wedyjska" Or (horoskop = "zacma" Or horoskop = "fazy") And odkryj = horoskop Then glowka2(graph) : Exit Sub
        glowka2(graph) : glowka3(graph)
    End Sub

    Public Sub glowka1(graph As Graphics)

        If odkryj = "figury" Then
            ' Transit-type horoscopes draw transit figures and all others draw planetary figures,
            ' each in large form and then small.
            If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or Left(horoskop, 7) = "kontakt" And Right(horoskop, 3) = "Tra" Or horoskop = "partner" Then
                FiguryTranzytoweDuze(graph)
                FiguryTranzytoweMale(graph)
            Else
                figuryPlanetarneDuze(graph)
                figuryPlanetarneMale(graph)
            End If
        ElseIf odkryj = "figtra" Then
            FiguryTranzytoweMale(graph)
        ElseIf odkryj = "dyspozytorzy" Then
            dyspozytorzy(graph)

        ElseIf odkryj = "sabiany" Then
            sabians(graph)

        ElseIf odkryj = "stopLeon" Then
            stopLeon(graph)

        ElseIf odkryj = "persona" And horoskop = "persona" Then
            interpretujPersone(graph)

        ElseIf odkryj = "aspektyHor" Then
            ' In a single-line If, the statements up to Else all belong to Then. So konty is
            ' cleared only after the "hortabelka" call, which makes that variant a one-time
            ' request.
            If konty = 1 Then frmHorarna.horasp("hortabelka", graph) : konty = 0 Else frmHorarna.horasp("", graph)
        ElseIf horoskop = "figuryTranzyt" Then
            tabele = 1
            Call szukanieFigur(graph)
            ' When more than 1000 figures are found, the count goes to the menu caption, lp is
            ' cleared and the transit-figure form is shown so the search can be narrowed.
            If lp > 1000 Then
                frmAstrolog.mnuCzas.Text = "znalezione figury : " & Str(lp)
                MsgBox("Liczba figur planetarnych ograniczona jest do 1000." & vbCrLf & "Ogranicz liczbę planet, szukanych figur lub zakres czasu.", vbExclamation, "Szukanie tranzytowych figur planetarnych")
                lp = 0
                frmAstrolog.Hide()
                frm1.Hide()
                frmFiguryTranzytowe.Show()
                frmAstrolog.Show()
            End If
        ElseIf horoskop = "midpunktyRad" Then
            If Not sortuj Then Call midpunkty(graph) Else midpunktyRad(graph)

        ElseIf Left(horoskop, 6) = "harmon" And odkryj <> "zamiana" Then
            ' Both "sort" and "midpunktysort" use harmonMidpunkt.
            If odkryj = "sort" Then
                harmonMidpunkt(graph)
            ElseIf odkryj = "kółka" Then
                kolka(graph)
            ElseIf odkryj = "diagram" Then
                diagram(graph)
            ElseIf odkryj = "midpunktysort" Then
                harmonMidpunkt(graph)
            End If
        ElseIf horoskop = "biodynamika" Then
            Dim gFlagStart As Boolean = (orient And Not drukuj)
            biodynamika(graph)
            ' The translation is removed after drawing, and trans is marked False.
            If orient And Not drukuj Then
                graph.ResetTransform() : trans = False
            End If
        ElseIf horoskop = "biorytmy" Then
            ' For bior 1 or 3, the transform and bitmap origin are cleared before drawing, so
            ' those biorhythm views start from an untranslated origin.
            If orient And Not drukuj And (bior = 1 Or bior = 3) Then
                graph.ResetTransform() : trans = False : bmtx = 0 : bmty = 0
            End If
            frmBiorytmy.biorytmy(graph)

        ElseIf lw = "x" And Mid(odkryj, 1, 4) = "druk" Then
            drukSpisu(graph)

        End If
    End Sub

End Module
