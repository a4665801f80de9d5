' Writes the text header of a chart, draws the degree ring with its labels, and keeps a few pieces
' of shared module state in step. The header routine runs two independent If chains on the same
' module variables (lw, horoskop, odkryj, nieradix): the first prints a title line and the second
' prints names, dates and places, and in each chain the first matching branch wins. The ring
' routine steps its ticks and labels by amounts scaled by the harmonic har. Place fields and
' harmonic-contact data are copied to and from backup variables, and the zodiac mode flags are set
' from a print option.
Partial Module Proced

    Sub podglowka(ByVal graph As Graphics)

        ' Every header starts at column 1 of the current row wiersz; the printing that follows
        ' moves on from there.
        hlocate(wiersz, 1)
        If lw = "r" Then
            If osoba1 <> "" Then
                ' A radix whose nieradixc text begins with "Persona" shows that text as its title,
                ' but only in the persona view.
                If horoskop = "radix" And Left(nieradixc, 7) = "Persona" And odkryj = "persona" Then
                    hprint(nieradixc, graph)
                ElseIf (orient = False Or drukuj = True) And (odkryj = "dyspozytorzy" Or odkryj = "figury") Then
                    ' CShort(True) is -1, so the length limit is 27 + 5 = 32 for "figury" and 27
                    ' otherwise. The shortened name is then read back from wyraz.
                    skrocWpis(osoba1, 27 - 5 * CShort(odkryj = "figury"))
                    hprint(wyraz, graph)
                Else
                    hprint(osoba1, graph)
                End If
            ElseIf aw = "l" Then
                hprint("Relokacja", graph)
            Else
                hprint(nieradix, graph)
            End If

            hprint("", graph)

        ElseIf lw = "%" Then

            hprint(nieradix, graph)
            hprint("", graph)

        ElseIf Left(horoskop, 7) = "szukAsp" Then

            hprint("Szukany aspekt tranzytowy", graph)
            hprint("", graph)
            szukanyString(0, graph)

        ElseIf lw = "f" And Right(nieradix, 10) = "planetarny" Then
            If horoskop = "ingresy" Then hprint("Szukany ingres planetarny", graph) Else hprint("Szukany aspekt planetarny", graph)
            hprint("", graph)

            szukanyString(0, graph)

        ElseIf nieradix = "Zaćmienie Księżyca" Then

            ' Column 4 of zac at index lfazy holds the eclipse kind: 1 partial-penumbral, 2
            ' partial, 3 total. Any other code leaves wyraz as it was.
            If CInt(zac(4, lfazy)) = 1 Then
                wyraz = "Półcieniowe"
            ElseIf CInt(zac(4, lfazy)) = 2 Then
                wyraz = "Częściowe"
            ElseIf CInt(zac(4, lfazy)) = 3 Then
                wyraz = "Całkowite"
            End If
            hprint(nieradix & " " & wyraz, graph)
            hprint("", graph)

        ElseIf nieradix = "Zaćmienie Słońca" Then

            ' For solar eclipses code 0 is partial, both 1 and 2 are annular, and 3 is total.
            If CInt(zac(4, lfazy)) = 0 Then
                wyraz = "Częściowe"
            ElseIf CInt(zac(4, lfazy)) = 1 Or CInt(zac(4, lfazy)) = 2 Then
                wyraz = "Obrączkowe"
            ElseIf CInt(zac(4, lfazy)) = 3 Then
                wyraz = "Całkowite"
            End If
            hprint(nieradix & " " & wyraz, graph)
            hprint("", graph)

        ElseIf nieradix = "Faza Księżyca" Then

            ' The same column is read as a lunation phase: 0 new moon, 1 first quarter, 2 full
            ' moon, 3 last quarter.
            If CInt(zac(4, lfazy)) = 0 Then
                wyraz = "Nów"
            ElseIf CInt(zac(4, lfazy)) = 1 Then
                wyraz = "I kwadra"
            ElseIf CInt(zac(4, lfazy)) = 2 Then
                wyraz = "Pełnia"
            ElseIf CInt(zac(4, lfazy)) = 3 Then
                wyraz = "III kwadra"
            End If
            hprint(nieradix & " " & wyraz, graph)
            hprint("", graph)

        ElseIf horoskop = "tranzyty" Or horoskop = "tranefem" Then
            hprint(nieradix, graph)
            hprint("", graph)
        ElseIf lw = "k" And Right(horoskop, 3) = "Tra" Then

            hprint("Tranzyty do kontaktu", graph)
            hprint("", graph)

        ElseIf Not (horoskop = "partner" And (odkryj = "figury" Or odkryj = "figtra")) Then

            hprint(nieradix & " " & dataplik, graph)
            hprint("", graph)

        End If


        ' This second chain tests its conditions in order. A "szukAsp" chart is therefore handled
        ' before the generic "planetarny" test, and ctr > 3 is reached only by charts not matched
        ' above it.
        If horoskop = "persona" And odkryj <> "sabiany" And odkryj <> "persona" Then

            hprint(osoba1, graph)
            hprint("", graph)
            hprint(databiez, graph)
            hprint("", graph)
            hprint(mt, graph)

        ElseIf horoskop = "wektor" Then
            hprint(osobaA1 & " & " & databiez, graph)
            hprint("", graph)
            hprint(mt, graph)

        ElseIf horoskop = "kontaktzegar" Then

            hprint(osobaA1 & " & " & databiez, graph)
            hprint("", graph)
            hprint(mt, graph)

        ElseIf Left(horoskop, 7) = "szukAsp" Then

            If odkryj = "figury" Or odkryj = "sabiany" Or odkryj = "stopLeon" Then
                hprint(osoba2, graph)
                hprint("", graph)
                hprint(mt, graph)
            Else
                If Trim(osobaA1) <> "" Then
                    hprint(osobaA1, graph)
                Else
                    hprint(osobaA2, graph)
                End If
            End If

        ElseIf Right(nieradix, 10) = "planetarny" Then
            hprint(osoba2, graph)
            hprint("", graph)
            hprint(osoba3, graph)

        ElseIf horoskop = "partner" And (odkryj = "figury" Or odkryj = "figtra") Then
            If Trim(osobaA1) <> "" Then
                hprint(osobaA1, graph)
            Else
                hprint(nieradixA, graph)
            End If
            ' The "& " is placed at column 6, 2.35 rows below the current row. The cursor then
            ' returns to column 1 of that row so the second name starts under the first.
            hlocate(wiersz + 2.35, 6)
            hprint("& ", graph)
            hlocate(wiersz + 2.35, 1)
            If Trim(osobaB1) <> "" Then
                hprint(osobaB1, graph)
            Else
                hprint(nieradixB, graph)
            End If

        ElseIf ctr > 3 Then

            ' For two-person charts each name falls back to its second field (osobaA2, osobaB2)
            ' when the first is blank after trimming.
            If odkryj <> "dyspozytorzy" Then
                If Trim(osobaA1) <> "" Then
                    hprint(osobaA1, graph)
                Else
                    hprint(osobaA2, graph)
                End If
                hprint("& ", graph)
                If Trim(osobaB1) <> "" Then
                    hprint(osobaB1, graph)
                Else
                    hprint(osobaB2, graph)
                End If
                ' The triple chart names its third person too; its three births have no common
                ' place (mt is C's birthplace).
                If horoskop = "kontaktTrzy" Or horoskop = "potrojny" Then
                    hprint(" & ", graph)
                    If Trim(osobaC1) <> "" Then
                        hprint(osobaC1, graph)
                    Else
                        hprint(osobaC2, graph)
                    End If
                End If
                hprint("", graph)
                If horoskop <> "potrojny" Then hprint(mt, graph)
            Else
                If Trim(osobaA1) <> "" Then
                    hprint(osobaA1, graph)
                Else
                    hprint(osobaA2, graph)
                End If
                ' kolumna is captured right after the first name is printed, so the "&" lands at
                ' half of that column on the next row.
                Dim kol As Single = kolumna
                hprint("", graph)
                hlocate(wiersz, kol / 2)
                hprint("&", graph)
                hprint("", graph)
                If Trim(osobaB1) <> "" Then
                    hprint(osobaB1, graph)
                Else
                    hprint(osobaB2, graph)
                End If
                hprint("", graph)
                hprint(mt, graph)
            End If

        ElseIf lw = "%" Then

            ' Up to three lines are printed from osoba1, osoba2 and osoba3, skipping blank fields.
            ' osoba3 is printed in every branch.
            If Trim(osoba1) <> "" Then
                hprint(osoba1, graph)
                hprint("", graph)
                If Trim(osoba2) <> "" Then
                    hprint(osoba2, graph)
                Else
                    hprint(osoba3, graph)
                End If
            Else
                If Trim(osoba2) <> "" Then
                    hprint(osoba2, graph)
                    hprint("", graph)
                    hprint(osoba3, graph)
                Else
                    hprint(osoba3, graph)
                End If
            End If

        ElseIf Right(horoskop, 6) = "ariusz" Then

            If Trim(osobaA1) <> "" Then
                hprint(osobaA1, graph)
            Else
                hprint(osobaA2, graph)
            End If
            hprint("", graph)
            hprint(osoba3, graph)
            hprint("", graph)

        ElseIf lw = "r" Or lw = "t" Or lw = "f" Then
            hprint(osoba2, graph)
            hprint("", graph)
            If aw = "l" Then
                ' In relocation mode the place line joins mer with the trimmed mt. The country is
                ' added only when it differs from "Polska".
                hprint(mer & " - relokacja: " & Trim(mt), graph)
                If (Trim(ptw) <> "Polska") Then hprint(Trim(ptw), graph)
            Else
                hprint(osoba3, graph)
                If aw = "r" Then
                    hprint("", graph)
                    hprint("rektyfikacja", graph)
                End If
            End If

        ElseIf lw = "o" Or lw = "j" Then
            ' datybiezpro is called first so that databiez holds its current value before it is
            ' printed.
            datybiezpro()
            hprint(databiez, graph)
            hprint("", graph)
            hprint(mt, graph)

        ElseIf lw = "#" Then

            hprint(osoba1, graph)
            hprint("", graph)
            hprint(datapocz, graph)

        Else
            If Trim(osoba1) <> "" Then
                hprint(osoba1, graph)
                hprint("", graph)
            End If
            hprint(databiez, graph)
            ' This branch is reached only when the earlier lw = "o"/"j" branch did not match, so
            ' this test is false whenever the branch runs.
            If lw = "o" Or lw = "j" Then
                strefka(3, graph)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Saves the current place fields into their *po copies; powmiasto copies them back, so this
    ''' must run before the place is changed.
    ''' </summary>
    Sub podmiasto()

        mtpo = mt
        ptwpo = ptw
        lmpo = lm
        bmpo = bm
        mpolpo = mpol
        tetkapo = tetka
        l1mpo = l1m
        l2mpo = l2m
        b1mpo = b1m
        b2mpo = b2m
        dgpo = dg
        sgpo = sg

    End Sub

    Sub podzial(ByVal graph As Graphics)
        Dim x1, y1, x2, y2, w1, w2, f, t1 As Double
        Dim gran As String

        hgruba(False)
        ' CShort(True) is -1, so the major tick step in degrees is 10 for har = 1, (10 - 5) * 4 =
        ' 20 for har = 4, (10 - 5 - 3) * 9 = 18 for har = 9, and 1 * 18 = 18 for har = 18.
        t1 = (10 + 5 * CShort(har > 3) + 3 * CShort(har > 8) + CShort(har > 17)) * har

        ' Ticks run one full turn, starting from -90.
        For f = -90 To 270 Step t1
            If odkryj = "kółka" Then
                x1 = m0 - fnx(37, f)
                y1 = n0 + fny(37, f)
            Else
                x1 = m0 - fnx(o1, f)
                y1 = n0 + fny(o1, f)
            End If
            x2 = m0 - fnx(o3, f)
            y2 = n0 + fny(o3, f)
            hline(x1, y1, x2, y2, graph)

            If ls = 0 Then
                ' w1 converts the chart angle into the harmonic degree label. For example, with
                ' har = 4, f = -10 gives 80 / 4 = 20. At f + 90 = 360, Int is 1, so the label
                ' wraps to 0 instead of 90.
                w1 = (f + 90) / har - 360 / har * Int((f + 90) / 360)
                If odkryj = "kółka" Then
                    hName("Times New Roman")
                    hSize(7.5)
                    x1 = m0 - fnx(64, f)
                    y1 = n0 + fny(64, f)
                    x2 = m0 - fnx(58, f)
                    y2 = n0 + fny(58, f)
                    hline(x1, y1, x2, y2, graph)

                    w2 = m0 - fnx(44 * st + 44, f) - 3
                    hlocate((n0 + fny(44 * st + 40, f)) / 5.5, w2 / 7 - 0.2)

                    gran = Str(CInt(w1)) & "°"
                    hprint(gran, graph)
                Else
                    hName("Arial")
                    hSize(7.5)

                    w2 = m0 - fnx(o3 + 40, f) - 7
                    ' Subtracting CShort(w1 < 9.5) moves single-digit labels one column right.
                    hlocate((n0 + fny(o3 + 30, f)) / 5.6 + 0.8, w2 / 7.25 + 1.8 - CShort(w1 < 9.5))
                    gran = Str(CInt(w1)) & "°"
                    hprint(gran, graph)
                End If
            End If
        Next
        If odkryj <> "kółka" Then
            ' Minor ticks use a finer step: 2 for har = 1, (2 - 1) * 4 = 4 for har = 4, 0.5 * 10 =
            ' 5 for har = 10, and 0.25 * 24 = 6 for har = 24. They are not drawn in the "kółka"
            ' view.
            t1 = (2 + CShort(har > 3) + 0.5 * CShort(har > 9) + 0.25 * CShort(har > 23)) * har

            For f = -90 To 270 Step t1

                x1 = m0 - fnx(o2, f)
                y1 = n0 + fny(o2, f)
                x2 = m0 - fnx(o3, f)
                y2 = n0 + fny(o3, f)
                hline(x1, y1, x2, y2, graph)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Fills po(1..lp) with the indices of mv in ascending order by repeated minimum search. For
    ''' example, mv = 30, 10, 20 gives po = 2, 3, 1. On equal values the lower index comes first,
    ''' because the comparison is strict.
    ''' </summary>
    Sub pordat()

        Dim stala As Integer
        Dim k As Short
        Dim min As Double
        ' Holds a copy of mv so it can be restored after the sort has overwritten chosen entries.
        ' Its bound of 4 limits lp to at most 4.
        Dim min1(4) As Double

        For k = 1 To lp
            min1(k) = mv(k)
        Next k

        For stala = 1 To lp
            min = 7000000

            For k = 1 To lp
                If mv(k) < min Then
                    min = mv(k)
                    l = k
                End If
            Next k
            ' Each chosen entry is overwritten with a large sentinel so it is not picked again:
            ' 1440 when lp is 4, 7000000 otherwise. The module variable l keeps the index of the
            ' last pick.
            If lp = 4 Then
                mv(l) = 1440
            Else
                mv(l) = 7000000
            End If
            po(stala) = l
        Next stala
        For k = 1 To lp
            mv(k) = min1(k)
        Next k


    End Sub

    ''' <summary>
    ''' When kontharm is "t", copies the harmonic-contact backups into the working arrays and name
    ''' fields. Note that sAhar goes to s2 and sBhar goes to s1. Otherwise nothing changes.
    ''' </summary>
    Sub powhar()

        Dim I As Integer

        If kontharm = "t" Then
            For I = 1 To 17
                s2(I) = sAhar(I)
                s1(I) = sBhar(I)
            Next

            For I = 1 To 12
                xA(I) = xAhar(I)
                xB(I) = xBhar(I)
            Next

            bezdomA = bezdomAhar
            bezdomB = bezdomBhar

            osobaA1 = osobaA1har
            osobaA2 = osobaA2har
            osobaA3 = osobaA3har

            osobaB1 = osobaB1har
            osobaB2 = osobaB2har
            osobaB3 = osobaB3har


        End If

    End Sub

    ''' <summary>
    ''' Restores the place fields saved by podmiasto, undoing any temporary change of place.
    ''' </summary>
    Sub powmiasto()

        mt = mtpo
        ptw = ptwpo
        lm = lmpo
        bm = bmpo
        mpol = mpolpo
        tetka = tetkapo
        l1m = l1mpo
        l2m = l2mpo
        b1m = b1mpo
        b2m = b2mpo
        dg = dgpo
        sg = sgpo

    End Sub

    Sub powzodiak()

        ' Option 23 of iDruk selects the zodiac: 0 turns ved off and leaves ayan untouched, and 1
        ' to 5 turn ved on with the letters L, K, R, F and G. Any other value leaves both as they
        ' were.
        If iDruk(23) = 0 Then
            ved = False
        ElseIf iDruk(23) = 1 Then
            ved = True ' Vedyjskie planety
            ayan = "L"
        ElseIf iDruk(23) = 2 Then
            ved = True
            ayan = "K"
        ElseIf iDruk(23) = 3 Then
            ved = True
            ayan = "R"
        ElseIf iDruk(23) = 4 Then
            ved = True
            ayan = "F"
        ElseIf iDruk(23) = 5 Then
            ved = True
            ayan = "G"
        End If

    End Sub


End Module
