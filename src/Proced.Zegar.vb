' Draws the clock chart for the present moment, keeps the clock settings in zegar.txt and works
' out day numbers for zone-change rules. When odkryj is "2zegary", zegar runs its body twice
' through the label bb. The first pass uses the values saved in screl, lmpo, bmpo, mpolpo and
' tetkapo. The second pass uses values that zegczas reads back from the file, and ee then resets
' the transform and shifts the hour by the zone difference. zegczas and zegzap read and write the
' same eleven fields in the same order, so they must change together.
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices


Partial Module Proced

    Sub zegar(graph As Graphics)
        ' Pass flag for two-clock mode: False on the first pass, set True before jumping back to
        ' bb, and cleared at ee.
        Dim a As Boolean
        ' Called before bb so the title is written once, not once per pass.
        If odkryj = "2zegary" Then wpiszTytuł()
     bb:
        If odkryj = "2zegary" And a = False Then
            ' The first pass draws from the saved values; zegczas would overwrite them on the
            ' second pass.
            sc = screl : lm = lmpo : bm = bmpo : mpol = mpolpo : tetka = tetkapo

        ElseIf odkryj = "2zegary" And a = True Then

            ' And binds tighter than Or, so this reads (orient And Not drukuj) Or lupka; bmtx,
            ' bmty and trans record the shift applied.
            If orient = True And drukuj = False Or lupka Then
                graph.TranslateTransform(600 * skalaX, 0)
                bmtx = 600 * skalaX
                bmty = 0
                trans = True
            End If
            ' A "W" longitude and an "S" latitude become negative degrees; for example 21° 30' W
            ' gives lm = -21.5.
            zegczas() : lm = l1m + l2m / 60 : If dg = "W" Then lm = -lm
            bm = b1m + b2m / 60 : If sg = "S" Then bm = -bm
            ' Each two-character field comes from ng at offset 2*value+1, so d = 5 takes
            ' characters 11 and 12.
            hSize(9) : hlocate(5, 1) : hprint(Mid(ng, 2 * d + 1, 2) & ":" & Mid(ng, 2 * m + 1, 2) & "." & Trim(y.ToString), graph)
            hprint("  " & Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2), graph)
            ' In this single-line If, the weekday print is also skipped when y is not positive;
            ' the weekday name is a 12-character slot of dzienTyg indexed by dt.
            If y > 0 Then SprawdzDzienTygodnia(d, m, y) : hprint("  " & Mid(dzienTyg, 12 * dt + 1, 12), graph)
            hprint("", graph) : strefka(24, graph) : hprint(mt, graph)
            If Not ptw = "Polska" Then hprint(" " & ptw, graph)

        End If
        znakczas = "góra"
        bezdom = "n"
        ' Seconds are cleared before czasgw runs.
        skd = 0 : czasgw()

        domy("") : pozycje("")

        If lw = "k" Then kontakt(graph)
        zapTyp()
        hName("Arial")
        kolko(graph)
        wiersz = 22
        ow = wiersz
        ' With aspects off, the menu item offers to show them; the Else branch draws aspects and
        ' offers to hide them.
        If zegasp = False And lw <> "k" Then
            If horoskop = "zegar" Then
                hlocate(13, 1)
                drukujDomy(1, graph)
                drukujPlanety(1, graph)
            ElseIf wkd = True Then
                drukujDomy(1, graph)
                drukujPlanety(1, graph)
            Else
                drukujPlanety(1, graph)
            End If
            If horoskop <> "tranzegar" Then godzplan(graph)
            badajZacme(graph)
            ' badajJałowy runs only for odd jałowy values from 1 to 7.
            If jałowy = 1 Or jałowy = 3 Or jałowy = 5 Or jałowy = 7 Then badajJałowy(graph)
            frmAstrolog.mnuZegAsp.Text = "Pokaż aspekty"

        ElseIf zegasp = False And lw = "k" Then
            frmAstrolog.mnuZegAsp.Text = "Pokaż aspekty"
            badajUkłady(graph)
        Else
            If lw = "z" Then
                hlocate(14, 1) : hSize(9) : dlugszer(graph) : hlocate(25, 1)
                drukujDomy(1, graph)
                aspklik(graph)
                If orient = True And drukuj = False Then
                    ' The second clock is moved 600 right and 450 up in scaled units.
                    graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                    bmtx = 600 * skalaX
                    bmty = -450 * skalaY
                    trans = True
                End If
                Planet(graph)
            ElseIf horoskop = "kontaktzegar" Then
                If orient = True And drukuj = False Then
                    graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                    bmtx = 600 * skalaX
                    bmty = -450 * skalaY
                    trans = True
                End If
                planetyKontakt(graph)
            Else
                If wkd = True Then
                    drukujDomy(1, graph) : drukujPlanety(1, graph) : aspklik(graph)
                    If orient = True And drukuj = False Then
                        graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                        bmtx = 600 * skalaX
                        bmty = -450 * skalaY
                        trans = True
                    End If
                Else
                    drukujPlanety(1, graph)
                    aspklik(graph)
                    If orient = True And drukuj = False Then
                        graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                        bmtx = 600 * skalaX
                        bmty = -450 * skalaY
                        trans = True
                    End If
                End If
            End If

            If horoskop <> "kontaktzegar" Then aspclick(graph)
            AktForm = 1
            frmAstrolog.mnuZegAsp.Text = "Pomiń aspekty"
        End If
        ' On the first pass, control returns to bb with a = True; on the second pass it jumps to
        ' ee.
        If odkryj = "2zegary" Then
            If a = True Then GoTo ee
            a = True
            ' Keeps s(13) and s(14) from the first chart before the second pass recomputes them.
            xx2(1) = s(13) : xx2(10) = s(14)
            ' Not applies only to orient = True here, so the layout target becomes 2 when orient
            ' is off or when printing.
            If Not orient = True Or drukuj = True Then AktForm = 2
            GoTo bb
        End If
        GoTo ee2
ee:     a = False
        graph.ResetTransform()
        If Not orient = True Or drukuj = True Then AktForm = 1
        bmtx = 0
        bmty = 0
        trans = False
        Dim t = mt, l1 = l1m, l2 = l2m, dg1 = dg, b1 = b1m, b2 = b2m, sg1 = sg
        Dim tetk = tetka, ptow = ptw

        'Obliczanie zmiany czasu letniego na zimowy:
        zet = Val(screl) - Val(sczeg)
        If zet = Int(zet) Then
            g = g + zet
        Else
            If liczSekundy = True Then
                ' Builds the whole time in seconds and splits it back out; g = 10, f = 50, zet =
                ' 0.5 gives 40800 s, which is 11:20:00.
                skd = skd + 60 * f + 3600 * (g + zet)
                g = Int(skd / 3600)
                f = Int((skd - 3600 * g) / 60)
                skd = skd - 60 * f - 3600 * g
            Else
                ' Int rounds down, so zet = -0.5 gives g - 1 and f + 30; f can pass 59 here (50 +
                ' 30 = 80) before badf runs.
                g = g + Int(zet)
                f = f + 60 * (zet - Int(zet)) : skd = 0
            End If
            badf()
        End If
        badg() : badd()
ee2:    frmAstrolog.imgLupa.Visible = ((horoskop = "zegar") Or (horoskop = "kontaktzegar") Or (horoskop = "tranzegar")) And Not _
            (rektzeg = True And odkryj = "2zegary")
        ' Two clocks can be chosen only under rektzeg and only when they are not already shown;
        ' mnuPowrot is the way back.
        frmAstrolog.mnuDwazegary.Visible = rektzeg = True And odkryj <> "2zegary"
        frmAstrolog.mnuDwazegary.Enabled = rektzeg = True And odkryj <> "2zegary"
        frmAstrolog.mnuPowrot.Visible = rektzeg = True And odkryj = "2zegary"
        frmAstrolog.imgDruk.Enabled = True : frmAstrolog.imgPDF.Enabled = True
        frmAstrolog.mnuDruk.Enabled = True : frmAstrolog.mnuKopia.Enabled = True : frmAstrolog.mnuObraz.Enabled = True
        frmAstrolog.mnuMenu.Visible = True : frmAstrolog.mnuCzas.Visible = True
        frmAstrolog.mnuZegarAuto.Visible = Not frmZegar.Visible
        ' frm1's timer moves the clock on with the minute (Timer1_Tick stops it before each redraw).
        frm1.Timer1.Start()
    End Sub

    '*************************************************************

    Sub zegczas()
        ' An open handle is closed and its number reused; otherwise a free number is taken.
        If zegNum > 0 Then FileClose(zegNum) Else zegNum = FreeFile()
        FileOpen(zegNum, Application.StartupPath & "\zegar.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
        ' The fields are read in the order zegzap writes them; mismatched order shifts every
        ' field.
        Input(zegNum, mt) : Input(zegNum, mpol) : Input(zegNum, l1m)
        Input(zegNum, l2m) : Input(zegNum, dg) : Input(zegNum, b1m)
        Input(zegNum, b2m) : Input(zegNum, sg) : Input(zegNum, sc)
        Input(zegNum, tetka) : Input(zegNum, ptw) : FileClose(zegNum) : zegNum = 0
        ' sczeg keeps the file's zone, which zegar compares with screl after two-clock drawing.
        unic = 1 : sczeg = sc

        lm = l1m + l2m / 60 : If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60 : If sg = "S" Then bm = -bm

        ' dla horoskopu figur efemerydalnych nie zmienia się data
        If lw <> "#" And lw <> "n" And Not (Left(horoskop, 9) = "krysztaly" And odkryj = "horoskop" Or horoskop = "wieleplanet" Or horoskop = "figuryEfem") Then zegdata()
    End Sub

    Sub zegdata()
        ' zcz is added without wrapping, so g can leave 0–23 here.
        d = Now.Day : m = Now.Month : y = 2025 : g = Now.Hour + zcz : f = Now.Minute
        If liczSekundy = True Then skd = Now.Second Else skd = 0
    End Sub

    Sub zegzap()
        If zegNum > 0 Then FileClose(zegNum) Else zegNum = FreeFile()
        FileOpen(zegNum, Application.StartupPath & "\zegar.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
        Print(zegNum, mt & "," & mpol & "," & Trim(Str(l1m)) & "," & Trim(Str(l2m)) & "," & dg & "," & Trim(Str(b1m)) & "," & Trim(Str(b2m)) & "," & sg & "," & sc & "," & tetka & "," & ptw)
        FileClose(zegNum) : zegNum = 0
    End Sub

    Sub ZerowaniePlanet()
        ' The Byte counters cover fig(1..18) and a, b(1..153), which are the module's arrays and
        ' not the Boolean in zegar.
        For nr As Byte = 1 To 18
            fig(nr) = 0
        Next nr
        For nr As Byte = 1 To 153
            a(nr) = 0
            b(nr) = 0
        Next nr
        k = 0 : l = 0
    End Sub

    Public Sub ZnajdźDzień()
        Dim dz, mi, dat As Integer, jul As Double, dt1 As Short
        ' The caller's date, Julian day and weekday are saved, because the search reuses m, d and
        ' jd.
        mi = m : dat = d : jul = jd : dt1 = dt
        If okstref = 1 Then m = MiesiacStref1
        If okstref = 2 Then m = MiesiacStref2
        d = 1
        ' The "po", "so" and "no" rules count back from day wd set by verdat; every other rule
        ' counts forward from day 1.
        If okstref = 1 And (Left(DzienStref1, 2) = "po" Or Left(DzienStref1, 2) = "so" Or Left(DzienStref1, 2) = "no") Or
      okstref = 2 And (Left(DzienStref2, 2) = "po" Or Left(DzienStref2, 2) = "so" Or Left(DzienStref2, 2) = "no") Then verdat() : d = wd
        datajul()
        ' dz is the weekday of the start day as 1 to 7, with Sunday as 7, taken from jd.
        dz = jd + 1.5 - 7 * Int((jd + 1.5) / 7)
        If dz = 0 Then dz = 7
        If Left(DzienStref1, 2) = "pp" And okstref = 1 Or Left(DzienStref2, 2) = "pp" And okstref = 2 Then
            ' VB True is -1, so the term adds 7; with Monday as 1, this gives the first day
            ' falling on weekday 5 (start on 6 gives 6 - 6 + 7 = 7).
            dz = 6 - dz - 7 * (dz > 5)
        ElseIf Left(DzienStref1, 2) = "sp" And okstref = 1 Or Left(DzienStref2, 2) = "sp" And okstref = 2 Then
            dz = 7 - dz - 7 * (dz = 7)
        ElseIf Left(DzienStref1, 2) = "np" And okstref = 1 Or Left(DzienStref2, 2) = "np" And okstref = 2 Then
            dz = 8 - dz
        ElseIf Left(DzienStref1, 2) = "p2" And okstref = 1 Or Left(DzienStref2, 2) = "p2" And okstref = 2 Then
            ' The 2 and 3 variants add 7 or 14 days to the first-occurrence formula.
            dz = 13 - dz - 7 * (dz > 5)
        ElseIf Left(DzienStref1, 2) = "s2" And okstref = 1 Or Left(DzienStref2, 2) = "s2" And okstref = 2 Then
            dz = 14 - dz - 7 * (dz = 7)
        ElseIf Left(DzienStref1, 2) = "n2" And okstref = 1 Or Left(DzienStref2, 2) = "n2" And okstref = 2 Then
            dz = 15 - dz
        ElseIf Left(DzienStref1, 2) = "p3" And okstref = 1 Or Left(DzienStref2, 2) = "p3" And okstref = 2 Then
            dz = 20 - dz - 7 * (dz > 5)
        ElseIf Left(DzienStref1, 2) = "s3" And okstref = 1 Or Left(DzienStref2, 2) = "s3" And okstref = 2 Then
            dz = 21 - dz - 7 * (dz > 6)
        ElseIf Left(DzienStref1, 2) = "n3" And okstref = 1 Or Left(DzienStref2, 2) = "n3" And okstref = 2 Then
            dz = 22 - dz
        ElseIf Left(DzienStref1, 2) = "po" And okstref = 1 Or Left(DzienStref2, 2) = "po" And okstref = 2 Then
            ' Counts back from day wd to the nearest weekday 5; if wd falls on weekday 1, the
            ' result is wd - 3.
            dz = wd - dz - 2 - 7 * (dz > 4)
        ElseIf Left(DzienStref1, 2) = "so" And okstref = 1 Or Left(DzienStref2, 2) = "so" And okstref = 2 Then
            dz = wd - dz - 1 - 7 * (dz > 5)
        ElseIf Left(DzienStref1, 2) = "no" And okstref = 1 Or Left(DzienStref2, 2) = "no" And okstref = 2 Then
            dz = wd - dz - 7 * (dz = 7)
        End If
        d = dat : m = mi : jd = jul : dt = dt1
        ' The rule code is replaced by the day number, so a later call finds no rule prefix.
        If okstref = 1 Then DzienStref1 = Trim(Str(dz))
        If okstref = 2 Then DzienStref2 = Trim(Str(dz))
    End Sub

End Module
