' Four routines work through shared variables rather than return values. A zone check moves the
' stored hour and minute when the zone value sc changes. A consistency pass repairs the zasp orb
' table and rewrites its data file. A dispatcher either draws the next chart of a set or closes
' the set's forms. Two drawing routines produce a page footer and a paged listing of per-degree
' texts. Drawing relies on the shared cursor (wiersz, kolumna) and on layout flags such as orient,
' drukuj, lw and horoskop. stopLeon resumes across calls through lp.
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Drawing.Imaging

Partial Module Proced

    ''' <summary>
    ''' Recomputes sc for the current date and, when it differs from the value held on entry, shifts
    ''' g, f and skd by the difference. When par is 1, the second pass for zmiana "u" and the
    ''' restore of forma are skipped.
    ''' </summary>
    Public Sub SprawdzStrefe(ByVal par As Byte)

        Dim forma_ As String

        ' forma is copied here and written back near the end, but only on the path that passes the
        ' par check.
        forma_ = forma
        znajdzPoczatekTablicy()

        ' scs keeps the zone value from before this call, so the difference sc - scs can be
        ' applied to the time later.
        scs = sc
        If y > ypocz Then
            TabeleStref()
            tetetka = Nothing
        End If

        ' For strings, VB treats Nothing and "" as equal, so an empty tetka also skips the whole
        ' block.
        If tetka <> Nothing Then
            If tetetka = "m" Then
                sc = "m"
                scold = sc
                Exit Sub
            Else
                If tetetka = "t" And y <= ypocz And y >= 1884 Then
                    ' lm / 15 is rounded to the nearest whole number. With lm = 21, 1.4 + 0.5
                    ' gives Int 1, so sc becomes "1". Int floors, so lm = -21 gives -0.9, which
                    ' floors to -1.
                    sc = Int(lm / 15 + 0.5).ToString
                    Exit Sub
                ElseIf tetetka = "n" Or Val(tetka) = 0 Then
                    sc = "0"
                    Exit Sub
                End If
            End If

            ' The time is only shifted for these four zmiana values. For "k", the unchanged time
            ' is pushed into a form's Czas picker instead.
            If sc <> scs And (zmiana = "t" Or zmiana = "h" Or zmiana = "z" Or zmiana = "u") Then
                zet = Val(sc) - Val(scs)
                ' A whole-hour difference goes straight into g. A fractional one is split into
                ' hours and minutes below.
                If zet = Int(zet) Then
                    g = g + zet
                Else
                    If liczSekundy Then
                        ' With liczSekundy set, everything is folded into seconds and split again.
                        ' For g = 10, f = 0, skd = 0 and zet = 0.5, this gives skd = 37800, then g
                        ' = 10, f = 30, skd = 0.
                        skd = skd + 60 * f + 3600 * (g + zet)
                        g = Int(skd / 3600)
                        f = Int((skd - 3600 * g) / 60)
                        skd = skd - 60 * f - 3600 * g
                    Else
                        ' Int floors, so for zet = -0.5 this gives g - 1 and f + 30, which is
                        ' still a net shift of -30 minutes.
                        g = g + Int(zet)
                        f = f + 60 * (zet - Int(zet))
                        skd = 0
                    End If
                    ' badf runs only after a fractional shift. badg and badd then run after either
                    ' kind of shift.
                    badf()
                End If
                badg()
                badd()
            ElseIf zmiana = "k" Then
                If ojciec = "dane" Then
                    ' The DateTime constructor throws if y, m, d, g or f is out of range, so the
                    ' fields must already be valid here.
                    frmDane.Czas.Value = New DateTime(y, m, d, g, f, 0)
                ElseIf ojciec = "miastaDMR" Then
                    frmMiastaDMR.Czas.Value = New DateTime(y, m, d, g, f, 0)
                ElseIf ojciec = "horarna" Then
                    frmHorarna.Czas.Value = New DateTime(y, m, d, g, f, 0)
                End If
            End If

            If par <> 1 Then ' nie ma tu potrzeby cofania strefy po przeliczeniu horoskopu
                If zmiana = "u" Then
                    scs = sc
                    ' The zone tables are rebuilt only when the month equals mtab1 or mtab2. A
                    ' change found then is applied with the same shift logic as above.
                    If m = mtab1 Or m = mtab2 Then
                        TabeleStref()
                    End If
                    If sc <> scs Then
                        zet = Val(sc) - Val(scs)
                        If zet = Int(zet) Then
                            g = g + zet
                        Else
                            If liczSekundy Then
                                skd = skd + 60 * f + 3600 * (g + zet)
                                g = Int(skd / 3600)
                                f = Int((skd - 3600 * g) / 60)
                                skd = skd - 60 * f - 3600 * g
                            Else
                                g = g + Int(zet)
                                f = f + 60 * (zet - Int(zet))
                                skd = 0
                            End If
                            badf()
                        End If
                        badg()
                        badd()
                    End If
                ElseIf scs = "m" And cmp = True Then
                End If
                forma = forma_
            End If

        End If
    End Sub

    ''' <summary>
    ''' Repairs the zasp orb table in place, then rewrites the Zakres file if any mismatch between
    ''' indices 1 to 18 was repaired.
    ''' </summary>
    Public Sub sprawdzZakres()
        Dim krok, ilosc, ilp As Integer
        Dim mlz, k, jlz, jp As Byte
        ilosc = 0
        mlz = 0
        For k = 0 To 4
            For krok = 1 To 18
                For jlz = 1 To 27
                    For jp = 1 To 27
                        ' For k below 3, the table is made symmetric in jlz and jp. A positive
                        ' value beats a zero on the mirror side, and otherwise the mirror value
                        ' wins. Because the mirror is changed too, the same pair is not counted
                        ' again when the loop later reaches it the other way round.
                        If (jlz <> jp And k < 3) And (zasp(k, jlz, jp, krok) <> zasp(k, jp, jlz, krok)) Then
                            If zasp(k, jlz, jp, krok) > 0 And zasp(k, jp, jlz, krok) = 0 Then
                                zasp(k, jp, jlz, krok) = zasp(k, jlz, jp, krok)
                            Else
                                zasp(k, jlz, jp, krok) = zasp(k, jp, jlz, krok)
                            End If
                            ' Only repairs where both indices are 1 to 18 go into ilosc, the count
                            ' reported and the one that triggers the save. Indices 19 to 27 only
                            ' add to ilp.
                            If jlz < 19 And jp < 19 Then
                                ilosc = ilosc + 1
                            Else
                                ilp = ilp + 1
                            End If
                        ElseIf k > 2 And zasp(k, jlz, jp, krok) <> zasp(k, jlz, 1, krok) Then
                            zasp(k, jlz, jp, krok) = zasp(k, jlz, 1, krok)
                            If jlz < 19 And jp < 19 Then
                                ilosc = ilosc + 1
                            Else
                                ilp = ilp + 1
                            End If
                        End If
                        ' Column 18 and row 18 are forced to copy column 15 and row 15. This runs
                        ' after the symmetry step of the same iteration.
                        If jp = 18 And zasp(k, jlz, jp, krok) <> zasp(k, jlz, 15, krok) Then
                            zasp(k, jlz, jp, krok) = zasp(k, jlz, 15, krok)
                            If jlz < 19 Then
                                ilosc = ilosc + 1
                            Else
                                ilp = ilp + 1
                            End If
                        End If
                        If jlz = 18 And zasp(k, jlz, jp, krok) <> zasp(k, 15, jp, krok) Then
                            zasp(k, jlz, jp, krok) = zasp(k, 15, jp, krok)
                            If jp < 19 Then
                                ilosc = ilosc + 1
                            Else
                                ilp = ilp + 1
                            End If
                        End If
                    Next jp
                Next jlz
            Next krok
        Next k
        If ilosc > 0 Then
            If mlz > 0 Then
                FileClose(CInt(mlz))
            End If
            mlz = CByte(FreeFile())
            ' ilp is reused from here as a 1-based record number.
            ilp = 1
            ' Random-access records of length 2 are written in k, krok, jlz, jp order. Only
            ' indices 1 to 18 are stored, giving 5*18*18*18 = 29160 records.
            FileOpen(CInt(mlz), Application.StartupPath & "\Zakres\" & zakresdat & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)
            For k = 0 To 4
                For krok = 1 To 18
                    For jlz = 1 To 18
                        For jp = 1 To 18
                            ' Str puts a leading space before non-negative numbers and Right keeps
                            ' the last two characters, so 5 is stored as " 5" and 12 as "12".
                            ZakresTab.zakresAspektu = Right(Str(zasp(k, jlz, jp, krok)), 2)
                            FilePut(CInt(mlz), ZakresTab, ilp)
                            ilp = ilp + 1
                        Next jp
                    Next jlz
                Next krok
            Next k
            FileClose(CInt(mlz))
            mlz = 0
            MsgBox("Znaleziono i naprawiono " & ilosc.ToString & " niespójności orbów planetarnych", MsgBoxStyle.Information, "Sprawdzanie spójności zakresu aspektów planetarnych")
            If forma = "Zakres" Then
                frmZakres.WypełnijTabelke()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the next chart while lupKopia is 0, or is 1 to 5 and below zestile. For zestile = 3
    ''' and lupKopia = 3, it closes the forms that belong to the zestaw set and shows frmZestawienie
    ''' instead.
    ''' </summary>
    Public Sub steruj(ByVal graph As Graphics)
        ' lupa is set whenever zestaw exceeds 2.
        lupa = CBool(zestaw > 2) = True
        odkryj = "zestaw"
        If lupKopia = 0 Then
            wybierzHoroskop(graph)
        ElseIf lupKopia = 1 And lupKopia < zestile Then
            wybierzHoroskop(graph)
        ElseIf lupKopia = 2 And lupKopia < zestile Then
            wybierzHoroskop(graph)
        ElseIf lupKopia = 3 And lupKopia < zestile Then
            wybierzHoroskop(graph)
        ElseIf lupKopia = 4 And lupKopia < zestile Then
            wybierzHoroskop(graph)
        ElseIf lupKopia = 5 And lupKopia < zestile Then
            wybierzHoroskop(graph)
        Else
            frmAstrolog.Hide()
            If zestaw = 1 Then
                frm1.Close()
            ElseIf zestaw = 2 Then
                frmAspektyW.Close()
                frmAspektyG.Close()
            ElseIf zestaw > 2 And zestaw <> 6 Then
                frmLupa.Close()
            ElseIf zestaw = 6 Then
                frm1.Close()
                frmAspektyW.Close()
                frmAspektyG.Close()
                frmLupa.Close()
            End If
            frmAstrolog.Hide()
            frmZestawienie.Show()
            ' Resetting zestaw to 0 ends the set, so later calls no longer match any close branch.
            zestaw = 0
        End If
    End Sub

    ''' <summary>
    ''' Prints the name, place, address and current date as a footer block, then the copy line in
    ''' most layouts. The block is offset by jp and Jl, taken from the first matching layout case.
    ''' </summary>
    Public Sub stopka(ByVal graph As Graphics)
        Dim jp, Jl As Single
        If fal <> 0 Then
            MsgBox("Program działa nieprawidłowo, uruchom go ponownie lub ponownie zainstaluj")
        End If
        If lw = "k" Then
            jp = 30 : Jl = 17
        ElseIf (lw = "q" Or arab(0) = True Or lw = "g" Or gwiazda(0) = True) And tabele = 0 Then
            ' CShort(True) is -1, so a term like 90 * CShort(cond) subtracts 90 when cond holds.
            ' With orient set and not printing, jp = -22.5 and Jl = 84.
            jp = 67.5 + 90 * CShort(orient And Not drukuj) : Jl = 48 - 36 * CShort(orient And Not drukuj)
        ElseIf tabele = 1 Then
            jp = 56 + 4 * CShort(horoskop = "horarna") + 108.5 * CShort(lw = "v" And orient And Not drukuj) : Jl = -8 - 8 * CShort(lw = "e" And orient And Not drukuj)
        ElseIf tabele = 2 Then
            jp = 56 : Jl = -43
        ElseIf horoskop = "mundoskop" Or horoskop = "tmundoskop" Then
            jp = -30 + 6 * CShort(horoskop = "tmundoskop") : Jl = -14 - 14 * CShort(lupka = True)
        ElseIf typ = 1 And horoskop <> "horarna" Then
            jp = 2 - 63 * CShort(aspdom = True) + 84 * CShort(aspdom And orient And Not drukuj) + 6 * CShort(antx And (horoskop = "radix" Or horoskop = "horefemer" Or horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "planetariusz" Or horoskop = "zegar" Or horoskop = "węzły księżycowe"))
            Jl = -3 - 46 * CShort(aspdom = True) - 94 * CShort(aspdom And orient And Not drukuj) + 2 * CShort(antx And (horoskop = "radix" Or horoskop = "horefemer" Or horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "planetariusz" Or horoskop = "zegar" Or horoskop = "węzły księżycowe"))
        ElseIf typ = 2 Then
            jp = -11 - 2 * CShort(aspdom = True) : Jl = 6 - 50 * CShort(aspdom = True)
        ElseIf typ = 3 Then
            jp = -15 : Jl = -8
        ElseIf typ = 4 Then
            jp = 141 + 84 * CShort(orient And Not drukuj) : Jl = -8
        ElseIf horoskop = "horarna" Then
            jp = 64 + 8 * CShort(orient And Not drukuj) : Jl = -10 - 10 * CShort(orient And Not drukuj)
        End If

        Jl = Jl + 10 * CShort(lw = "v") + 43 * CShort(grafik = True) + 68 * CShort(lw = "v" And orient And Not drukuj)
        kredka(16)

        wyraz = horoskop
        ' AktForm becomes 1 when the first condition holds. The second condition adds 2, so both
        ' together give 3.
        AktForm = 2 + CShort(tabele > 0 Or horoskop = "mundoskop" Or horoskop = "tmundoskop") - 2 * CShort(orient And Not drukuj And tabele > 0 And ((lw = "m" And Not sortuj) Or (lw = "g" And (aw = "2" Or aw = "3")) Or horoskop = "horarna"))

        hName("Arial")
        hSize(7.5F)

        ' The first argument is the row and the second the column. The four lines are spaced 2.2
        ' rows apart.
        hlocate(57 - jp, 67 - Jl)
        hprint(nazwisko, graph)

        hlocate(59.2 - jp, 67 - Jl)
        hprint(miejsc, graph)

        hlocate(61.4 - jp, 67 - Jl)
        hprint(adres, graph)

        hlocate(63.6 - jp, 67 - Jl)
        hprint("dnia " & Format(Now, "dd.MM.yyyy  HH:mm"), graph)

        ' Table layouts, some aspdom cases and lw "q"/"g" leave without printing the copy line.
        ' For tables in landscape on screen, AktForm is set back to 1 first.
        If tabele > 0 Then
            If orient And Not drukuj Then
                AktForm = 1
            End If
            Exit Sub
        ElseIf typ = 2 And aspdom = True Then
            Exit Sub
        ElseIf lw = "k" Then
            hlocate(71 - 12 * CShort(aspdom = True), 2.0)
        ElseIf lw = "q" Or lw = "g" Or arab(0) = True Or gwiazda(0) = True Then
            Exit Sub
        ElseIf lw = "h" And horoskop = "doradixu" Then
            hlocate(84.0, 2.0)
        ElseIf horoskop = "mundoskop" Or horoskop = "tmundoskop" Then
            hlocate(115.7, 2.0)
        ElseIf typ = 2 Then
            hlocate(84 + 8 * CShort(aspdom = True), 2 - 13 * CShort(aspdom = True))
        Else
            hlocate(83.0, 2.0)
        End If

        hSize(6.5F)
        hprint(copy, graph)
    End Sub

    ''' <summary>
    ''' Prints a titled page and then, for each item after lp up to 18, its name and its
    ''' LeonaStopnie text split into lines. It stops once the page is full and leaves mnuKontynuacja
    ''' visible so a later call continues.
    ''' </summary>
    Public Sub stopLeon(ByVal graph As Graphics)

        Dim wyr As String
        Dim ww, LS As String
        Dim wylicz(18) As Short
        AktForm = 1
        hSize(9.75F)
        hName("Arial")
        ' The title column is 34, or 74 when orient is set and not printing.
        hlocate(1.0, 34 - 40 * CShort(orient And Not drukuj))
        ow = kolumna

        wstawLogo(graph)

        hprint("S T O P N I E    Z O D I A K A L N E", graph)
        hlocate(4.0, 34 - 40 * CShort(orient And Not drukuj))
        If lw = "o" Or lw = "j" Or Left(horoskop, 7) = "szukAsp" Then
            hprint(osobaA1, graph)
        End If

        hlocate(1.0, 1.0)
        hSize(9.0)

        podglowka(graph)

        hprint("", graph)
        hprint("", graph)

        ' Starting at lp + 1 resumes after the last item drawn. Items whose s value is 1000 are
        ' skipped.
        For lp2 As Short = lp + 1 To 18
            If s(lp2) <> 1000 Then
                ' The position is turned into a 1-based degree, so s = 15.7 gives 16.
                wylicz(lp2) = CShort(Int(s(lp2)) + 1)
                ' Names are in fixed 7-character slots of planetyy. For lp2 = 3 that is characters
                ' 15 to 21.
                hprint(Trim(Mid(planetyy, 7 * lp2 - 6, 7)), graph)
                hlocate(wiersz, kolumna + 1.0)
                ww = LeonaStopnie(wylicz(lp2))
                wyr = Nothing
                ij = 0
                For il As Short = 1 To Len(ww)
                    ij = ij + 1 : LS = Mid(ww, il, 1)
                    ' Characters are copied into wyr one at a time. Line feeds are dropped and
                    ' carriage returns only act as break markers.
                    If LS <> Chr(13) And LS <> Chr(10) And Not (LS = "(" And Mid(ww, il + 1, 1) = "-") Then
                        If il < Len(ww) - 3 Then
                            ' A "(" starting "Zdr." flushes the text collected so far and begins a
                            ' new line with the bracket. The check is not made in the last four
                            ' characters.
                            If LS = "(" And Mid(ww, il + 1, 4) = "Zdr." Then
                                hlocate(wiersz, 5 + 2 * CShort(Left(wyr, 1) = "("))
                                wyr = wyr & Chr(13) & Chr(10)
                                hprint(wyr, graph)
                                wyr = LS : ij = 1
                            Else
                                wyr = wyr & LS
                            End If
                        Else
                            wyr = wyr & LS
                        End If
                    ElseIf LS = "(" And Mid(ww, il + 1, 1) = "-" Then
                        hlocate(wiersz, 5 + 2 * CShort(Left(wyr, 1) = "("))
                        wyr = wyr & Chr(13) & Chr(10)
                        hprint(wyr, graph)
                        wyr = LS : ij = 1
                    ElseIf il > 8 And il < 18 And LS = Chr(13) And Mid(ww, il - 1, 1) = ")" Then
                        hprint(wyr + LS, graph)
                        wyr = Nothing : ij = 0
                    ElseIf LS = Chr(13) And Mid(ww, il + 1, 1) = "(" Then
                        ' Lines that begin with "(" are indented to column 3 instead of 5.
                        hlocate(wiersz, 5 + 2 * CShort(Left(wyr, 1) = "("))
                        hprint(wyr, graph)
                        wyr = LS : ij = 1
                    End If
                    ' Soft wrapping happens at the first space after the limit. The limit is 100
                    ' characters in portrait or when printing, and 200 in landscape on screen.
                    If ij > 200 + 100 * CShort(Not orient Or drukuj) And LS = " " Then
                        wyr = wyr & Chr(13) & Chr(10)
                        hlocate(wiersz, 5 + 2 * CShort(Left(wyr, 1) = "("))
                        hprint(wyr, graph)
                        wyr = Nothing : ij = 0
                    End If

                Next il
                hlocate(wiersz, 5 + 2 * CShort(Left(wyr, 1) = "("))
                hprint(wyr, graph)
                wyr = Nothing : ij = 0
                hprint("", graph)
                ' lp records the last item drawn, so the next call starts after it.
                lp = lp2
                ' The page ends after row 138 in portrait or when printing, and after row 80 in
                ' landscape on screen.
                If wiersz > 80 - 58 * CShort(Not orient Or drukuj) Then Exit For
            End If
        Next lp2

        lk = CShort(lk + 1)
        ' The continuation menu stays visible while items up to 18 remain undrawn.
        frmAstrolog.mnuKontynuacja.Visible = lp < 18
    End Sub

End Module
