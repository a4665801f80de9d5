' Fills shared tables of pairwise angular separations for several chart pairings, stores a
' snapshot of the form in one of six bitmaps, draws one axis line whose width depends on its
' index, groups linked values from the a/b pair lists, and prepares star coordinates for the
' current epoch. The routines return nothing and communicate only through module-level state:
' grut1 to grut4 write t and u, GrupowaniePlanet rewrites l and fig, and gwiazdy sets tau, pde0
' and pdk0 before calling the per-star routines. Each grut routine folds raw differences into
' 0..180 and writes 1000, which lies outside that range, for any pair the chart and display flags
' exclude. Every grut routine reads l, which GrupowaniePlanet rewrites, so whether
' GrupowaniePlanet runs first changes which branches apply.
Partial Module Proced
    Sub grafzestaw()
        ' Only lupKopia values 1 to 6 store a snapshot, each in its own bitmap; any other value
        ' goes straight to steruj.
        If lupKopia = 1 Then
            bitmapa1 = My.Forms.frmAstrolog.GetDecoratedFormImage()
        ElseIf lupKopia = 2 Then
            bitmapa2 = My.Forms.frmAstrolog.GetDecoratedFormImage()
        ElseIf lupKopia = 3 Then
            bitmapa3 = My.Forms.frmAstrolog.GetDecoratedFormImage()
        ElseIf lupKopia = 4 Then
            bitmapa4 = My.Forms.frmAstrolog.GetDecoratedFormImage()
        ElseIf lupKopia = 5 Then
            bitmapa5 = My.Forms.frmAstrolog.GetDecoratedFormImage()
        ElseIf lupKopia = 6 Then
            bitmapa6 = My.Forms.frmAstrolog.GetDecoratedFormImage()
        End If
        ' steruj runs in every case and receives the shared graph, since this routine takes no
        ' Graphics argument.
        steruj(graph)
    End Sub

    Sub gruba(i As Short, graph As Graphics)
        'RYSOWANIE OSI PERSPEKTYWY
        'ZMIANA GRUBOŚCI LINII W ZALEŻNOŚCI OD W.A
        kredka(16 + 4 * (i = 1 Or i = 7) + 3 * (i = 4 Or i = 10))
        If i = 1 Or i = 7 Then
            hgruba(3)
            kredka(12)
        ElseIf i = 4 Or i = 10 Then
            hgruba(2)
            kredka(13)
        Else
            hgruba(1)
            kredka(16)
        End If
        hline(m3, n3, m4, n4, graph)
        ' hgruba is set back to 1 after the line, so later hline calls use the setting that
        ' ordinary indices get.
        hgruba(1)
    End Sub

    ''' <summary>
    ''' Builds in fig(1..l) the set of values joined to the first nonzero a(x) through the pairs
    ''' (a(i), b(i)), i = 1..k, following links in both directions until nothing new appears. l
    ''' stays 0 if every a(x) is zero. Example: pairs (3,5), (5,8), (2,9) give fig = 3, 5, 8 and l =
    ''' 3, because 2 and 9 share no value with the group.
    ''' </summary>
    Sub GrupowaniePlanet()
        'GRUPOWANIE PLANET POCZĄTKU KONSTELACJI I POCZĄTKU DRUGIEGO HOROSKOPU
        Dim i, x, o, j As Integer
        o = 0 : l = 0
        ' Only the first x with a nonzero a(x) seeds the group; the Exit For below stops the scan
        ' after it.
        For x = 1 To k
            If a(x) <> 0 Then
                For i = 1 To l
                    If fig(i) = a(x) Then
                        Exit For
                    End If
                Next i
                ' When the search finds no match, the For ends with i = l + 1, and this is the
                ' test used to append a value that fig does not hold yet.
                If i = l + 1 Then
                    l = l + 1
                    fig(l) = a(x)
                End If
                For i = 1 To l
                    If fig(i) = b(x) Then
                        Exit For
                    End If
                Next i
                If i = l + 1 Then
                    l = l + 1
                    fig(l) = b(x)
                End If
                Exit For
            End If
        Next x
        ' Each For reads l once on entry, so values appended during a pass are scanned only after
        ' Continue Do restarts. o records that something was appended.
        Do
            ' Forward links: for each a(i) already in the group, add its partner b(i) if it is
            ' absent.
            For x = 1 To l
                For i = 1 To k
                    If a(i) = fig(x) Then
                        For j = 1 To l
                            If b(i) = fig(j) Then
                                Exit For
                            End If
                        Next j
                        If j = l + 1 Then
                            l = l + 1
                            fig(l) = b(i)
                            o = 1
                        End If
                    End If
                Next i
            Next x
            ' Backward links: for each b(i) already in the group, add its partner a(i) if it is
            ' absent.
            For x = 1 To l
                For i = 1 To k
                    If b(i) = fig(x) Then
                        For j = 1 To l
                            If a(i) = fig(j) Then
                                Exit For
                            End If
                        Next j
                        If j = l + 1 Then
                            l = l + 1
                            fig(l) = a(i)
                            o = 1
                        End If
                    End If
                Next i
                ' Any addition in either pass leaves o = 1 and restarts the Do at the first x
                ' here. Exit Do is reached only after a full round in which neither pass adds
                ' anything. With l = 0 both loops are empty and the Do ends at once.
                If o = 1 Then
                    o = 0 : Continue Do
                End If
            Next x
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Fills t and u for every pair of indices drawn from the single set s1/w1, so both tables come
    ''' out symmetric. t always takes s1 differences. u takes w1 differences, except when lw is "o"
    ''' with aw "1" or lw is "j"; then it takes s1 differences too.
    ''' </summary>
    Sub grut1()
        'OBLICZANIE TRANSA typ=1
        Dim t1, t2 As Integer
        ' Because True is -1, a horoskop starting with "planetoidy" gives t1 up to 27 - 21 = 6,
        ' and anything else gives up to 27.
        For t1 = 1 To 27 + 21 * (Left(horoskop, 10) = "planetoidy")
            ' If horoskop is not exactly "planetoidy", the bound is (1 - t1) * -1 = t1 - 1, so
            ' only pairs below the diagonal are computed and then mirrored. If it is exactly
            ' "planetoidy", the bound is -27 * -1 = 27. Example: "planetoidyTran" gives t1 from 1
            ' to 6 and t2 from 1 to t1 - 1.
            For t2 = 1 To (1 - t1) * (horoskop <> "planetoidy") - 27 * (horoskop = "planetoidy")
                ' This is reachable only in the exactly "planetoidy" case, because otherwise t2
                ' stays below t1; an index paired with itself gets 1000.
                If t2 = t1 Then
                    t(t1, t2) = 1000
                    u(t1, t2) = 1000
                ElseIf (t2 > 20 And t2 < 25 Or t1 > 20 And t1 < 25) And Not (aspdom) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (t2 > 24 Or t1 > 24) And Not wysPla Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf s1(t1) = 1000 Or s1(t2) = 1000 Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf horoskop = "planetoidy" And ((t2 = 1 Or t1 = 1) And wysCer Or (t2 = 6 Or t1 = 6) And wysEri) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf Left(horoskop, 10) <> "planetoidy" And ((t2 = 6 Or t1 = 6) And Not (wysCer) Or (t2 = 12 Or t1 = 12) And Not (wysEri)) Or (t2 = 16 Or t1 = 16) And Not (wysCzK) Or (t2 = 17 Or t1 = 17) And Not (wysChi) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (t1 = 6 Or t1 = 11 Or (t1 = 12) Or (t1 = 17)) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not (horoskop = "planetoidyTran" And typ = 2 And l = 1) And (t1 = 6 And Not wysCer Or t1 = 12 And Not wysEri Or t1 = 16 And Not wysCzK Or t1 = 17 And Not wysChi) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (t2 = 6 Or t2 = 11 Or (t2 = 12) Or (t2 = 17)) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not (horoskop = "planetoidyTran" And typ = 2 And l = 1) And (t2 = 6 And Not wysCer Or t2 = 12 And Not wysEri Or t2 = 16 And Not wysCzK Or t2 = 17 And Not wysChi) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (lw = "%") And (t2 > 14 Or ir1 = 1 And (t2 > (ip1 + (t2 = 12)) And t2 < 13 Or (t2 = 6 And ip1 < 12))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (lw = "%") And (t1 > 14 Or ir1 = 1 And (t1 > (ip1 + (t1 = 12)) And t1 < 13 Or (t1 = 6 And ip1 < 12))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (bezdom = "t" And typ = 1 Or bezdom1 = "t" And typ = 2) And (t1 = 13 Or t1 = 14 Or (t2 = 13) Or (t2 = 14) Or (t2 > 18 And t2 < 25) Or (t1 > 18 And t1 < 25)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf lw = "o" And (aw = "1") Or lw = "j" Then
                    ' A difference above 180 is replaced by 360 minus it, so 350 and 10 give 340
                    ' and then 20, which keeps results within 0..180.
                    u(t1, t2) = Math.Abs(s1(t1) - s1(t2)) : If u(t1, t2) > 180 Then u(t1, t2) = 360 - u(t1, t2)
                    t(t1, t2) = Math.Abs(s1(t1) - s1(t2)) : If t(t1, t2) > 180 Then t(t1, t2) = 360 - t(t1, t2) 'obliczanie odległości kątowych między planetami
                Else
                    u(t1, t2) = Math.Abs(w1(t1) - w1(t2)) : If u(t1, t2) > 180 Then u(t1, t2) = 360 - u(t1, t2)
                    t(t1, t2) = Math.Abs(s1(t1) - s1(t2)) : If t(t1, t2) > 180 Then t(t1, t2) = 360 - t(t1, t2) 'obliczanie odległości kątowych między planetami
                End If
                ' Mirroring keeps t and u symmetric; this is how the triangular t2 bound still
                ' fills the upper half.
                u(t2, t1) = u(t1, t2)
                t(t2, t1) = t(t1, t2)
            Next t2
        Next t1
    End Sub
    ''' <summary>
    ''' Compares index t1 of the first set (s1, w1) with index t2 of the second set (s2, w2) over a
    ''' full rectangle with no mirroring, so t(t1, t2) and t(t2, t1) can differ.
    ''' </summary>
    Sub grut2()
        'OBLICZANIE TRANSA typ=2
        Dim t1, t2 As Integer
        ' With True as -1, t1 runs to 20, or to 20 - 14 = 6 when horoskop starts with
        ' "planetoidy"; t2 always covers 1 to 27.
        For t1 = 1 To 20 + 14 * (Left(horoskop, 10) = "planetoidy")
            For t2 = 1 To 27
                If ((aspdom And typ = 2) = False And (t2 > 20 And t2 < 25)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (wysPla = False And (t2 > 24)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf s1(t1) = 1000 Or s2(t2) = 1000 Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf horoskop = "planetoidy" And ((t1 = 1) And wysCer Or (t1 = 6) And wysEri Or (t2 = 17)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (((t2 = 6) Or (t1 = 6 And Left(horoskop, 10) <> "planetoidy")) And Not (wysCer) Or ((t2 = 12) Or (t1 = 12)) And Not (wysEri) Or ((t2 = 16) Or (t1 = 16)) And Not (wysCzK) Or ((t2 = 17) Or (t1 = 17)) And Not (wysChi) Or ((t2 = 19) Or (t1 = 19)) And Not (wysVtx) Or ((t2 = 20) Or (t1 = 20)) And Not (wysPkt)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf nieradixB = "Projekt" And ((t1 > 14) Or (ir1 = 1 And (t1 > (ip1 + (t1 = 12)) And t1 < 13 Or (t1 = 6 And ip1 < 12)))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf nieradixA = "Projekt" And ((t2 > 14) Or ir2 = 1 And ((t2 > (ip2 + (t2 = 12)) And t2 < 13) Or (t2 = 6 And ip2 < 12))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (((t2 = 6) Or (t2 = 11) Or (t2 = 12) Or (t2 = 17) Or (t2 > 24)) And (yy2 < -1 Or yy2 >= 2500) And Not (nieradixA = "Projekt") Or ((t1 = 6) Or (t1 = 11) Or (t1 = 12) Or (t1 = 17)) And (yy1 < -1 Or yy1 >= 2500) And Not (lw = "%" Or lw = "k" Or typ > 2 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili"))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (bezdom2 = "t" And ((t2 = 13) Or (t2 = 14) Or (t2 > 18 And t2 < 25)) And nieradixA <> "Harmoniczna" Or bezdom1 = "t" And ((t1 = 13) Or (t1 = 14) Or (t1 > 18 And t1 < 25)) And nieradixB <> "Harmoniczna") Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                Else
                    ' With typ 2 and l 0, u uses the second set's s2 rather than w2. In the lw "o"
                    ' with aw "1" or lw "j" case it uses s1 shifted by 0.001, so s1 = 100 and s2 =
                    ' 40 give t = 60 and u = 59.999.
                    If typ = 2 And l = 0 And ((lw = "t") Or (lw = "o" And aw <> "1") Or horoskop = "planetoidyTran") Then
                        u(t1, t2) = Math.Abs(w1(t1) - s2(t2))
                        t(t1, t2) = Math.Abs(s1(t1) - s2(t2))
                    ElseIf (typ = 2 And l = 0 And ((lw = "o" And aw = "1") Or lw = "j")) Then
                        u(t1, t2) = Math.Abs(s1(t1) - 0.001 - s2(t2))
                        t(t1, t2) = Math.Abs(s1(t1) - s2(t2))
                    Else
                        u(t1, t2) = Math.Abs(w1(t1) - w2(t2))
                        t(t1, t2) = Math.Abs(s1(t1) - s2(t2))
                    End If
                    ' Folding happens after the branch choice, so w1 = 5 and s2 = 355 give 350 and
                    ' then 10.
                    If u(t1, t2) > 180 Then u(t1, t2) = 360 - u(t1, t2)
                    If t(t1, t2) > 180 Then t(t1, t2) = 360 - t(t1, t2)
                End If
            Next t2
        Next t1
    End Sub

    ''' <summary>
    ''' Pairs index t1 of the third set (s3, w3) with index t2 of the second set (s2, w2) over a 20
    ''' by 20 grid with no mirroring, using the same 1000 marker and 0..180 folding as grut1 and
    ''' grut2.
    ''' </summary>
    Sub grut3()
        'OBLICZANIE SYNASTRII
        Dim t1, t2 As Integer
        For t1 = 1 To 20
            For t2 = 1 To 20
                If s2(t2) = 1000 Or s3(t1) = 1000 Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf ((t2 = 19) Or (t1 = 19)) And Not (wysVtx) Or ((t2 = 20) Or (t1 = 20)) And Not (wysPkt) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf ((t2 = 6) Or (t1 = 6)) And Not (wysCer) Or ((t2 = 12) Or (t1 = 12)) And Not (wysEri) Or ((t2 = 16) Or (t1 = 16)) And Not (wysCzK) Or ((t2 = 17) Or (t1 = 17)) And Not (wysChi) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf nieradixA = "Projekt" And ((t2 > 14) Or ir2 = 1 And ((t2 > (ip2 + (t2 = 12)) And t2 < 13) Or t2 = 6 And ip2 < 12)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf l = 1 And nieradix3 = "Projekt" And ((t1 > 14) Or ir3 = 1 And ((t1 > (ip3 + (t1 = 12)) And t1 < 13) Or (t1 = 6 And ip3 < 12))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf ((t2 = 6) Or (t2 = 11) Or (t2 = 12) Or (t2 = 17)) And (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili") And (yy2 < -1 Or yy2 >= 2500) Or ((t1 = 6) Or (t1 = 12) Or (t1 = 17)) And (yy3 < -1 Or yy3 >= 2500) And nieradix3 <> "Projekt" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (bezdom2 = "t" And ((t2 = 13) Or (t2 = 14) Or (t2 = 19) Or (t2 = 20)) And nieradixA <> "Harmoniczna") Or (bezdom3 = "t" And ((t1 = 13) Or (t1 = 14) Or (t1 = 19) Or (t1 = 20)) And nieradix3 <> "Harmoniczna") Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                Else
                    u(t1, t2) = Math.Abs(w3(t1) - w2(t2)) : If u(t1, t2) > 180 Then u(t1, t2) = 360 - u(t1, t2)
                    t(t1, t2) = Math.Abs(s3(t1) - s2(t2)) : If t(t1, t2) > 180 Then t(t1, t2) = 360 - t(t1, t2)
                End If
            Next t2
        Next t1
    End Sub

    ''' <summary>
    ''' Uses the same exclusion chain as grut3, but the second operand comes from s1 and w1 instead
    ''' of s2 and w2; its flags and year limits still read yy2, ir2, ip2, bezdom2 and nieradixA.
    ''' </summary>
    Sub grut4()
        'OBLICZANIE KOSMOGRAMU POPRAWIONEGO
        Dim t1, t2 As Integer
        For t1 = 1 To 20
            For t2 = 1 To 20
                If s1(t2) = 1000 Or s3(t1) = 1000 Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf ((t2 = 19) Or (t1 = 19)) And Not (wysVtx) Or ((t2 = 20) Or (t1 = 20)) And Not (wysPkt) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf ((t2 = 6) Or (t1 = 6)) And Not (wysCer) Or ((t2 = 12) Or (t1 = 12)) And Not (wysEri) Or ((t2 = 16) Or (t1 = 16)) And Not (wysCzK) Or ((t2 = 17) Or (t1 = 17)) And Not (wysChi) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf nieradixA = "Projekt" And ((t2 > 14) Or ir2 = 1 And ((t2 > (ip2 + (t2 = 12)) And t2 < 13) Or t2 = 6 And ip2 < 12)) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf l = 1 And nieradix3 = "Projekt" And ((t1 > 14) Or ir3 = 1 And ((t1 > (ip3 + (t1 = 12)) And t1 < 13) Or (t1 = 6 And ip3 < 12))) Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf ((t2 = 6) Or (t2 = 11) Or (t2 = 12) Or (t2 = 17)) And (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili") And (yy2 < -1 Or yy2 >= 2500) Or ((t1 = 6) Or (t1 = 12) Or (t1 = 17)) And (yy3 < -1 Or yy3 >= 2500) And nieradix3 <> "Projekt" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                ElseIf (bezdom2 = "t" And ((t2 = 13) Or (t2 = 14) Or (t2 = 19) Or (t2 = 20)) And nieradixA <> "Harmoniczna") Or (bezdom3 = "t" And ((t1 = 13) Or (t1 = 14) Or (t1 = 19) Or (t1 = 20)) And nieradix3 <> "Harmoniczna") Then
                    t(t1, t2) = 1000 : u(t1, t2) = 1000
                Else
                    u(t1, t2) = Math.Abs(w3(t1) - w1(t2)) : If u(t1, t2) > 180 Then u(t1, t2) = 360 - u(t1, t2)
                    t(t1, t2) = Math.Abs(s3(t1) - s1(t2)) : If t(t1, t2) > 180 Then t(t1, t2) = 360 - t(t1, t2)
                End If
            Next t2
        Next t1
    End Sub

    Sub gwiazdy()
        'WYZNACZANIE RECTASCENSJI ORAZ DEKLINACJI DLA GWIAZD
        'WSPOŁRZĘDNE TE NALEŻĄ NAJPIERW KORYGOWAĆ O PRECESJE, NUTACJĘ ORAZ ABERRACJĘ
        'DO EPOKI ZADANEJ CZASEM tau
        Dim i As Short
        Dim korRekt, korDekl As Double
        ' precMeeus, nutacja and epsylon run once for this tau, before any star is processed.
        tau = tn
        'PRECESJA
        precMeeus()
        'NUTACJA
        nutacja()
        'EPSYLON
        epsylon()
        ' aw = "3" raises the star count from 38 to 38 + 95 = 133. Star i owns the 10-character
        ' slices of gw4 and gw5 starting at 10 * i - 9, and the 8-character slices of gw6 and gw7
        ' starting at 8 * i - 7.
        For i = 1 To 38 - 95 * (aw = "3")
            ' Hours, minutes and seconds become degrees at 15 per hour, 1/4 per minute and 1/240
            ' per second, so fields 02, 30 and 0 give 30 + 7.5 = 37.5.
            pde0 = 15 * Val(Mid(gw4, 10 * i - 9, 2)) + Val(Mid(gw4, 10 * i - 7, 2)) / 4 + Val(Mid(gw4, 10 * i - 5, 6)) / 240
            ' Degrees, minutes and seconds combine as d + m/60 + s/3600, so 45, 30 and 0 give
            ' 45.5; an S in the tenth character then makes it negative.
            pdk0 = Val(Mid(gw5, 10 * i - 9, 2)) + Val(Mid(gw5, 10 * i - 7, 2)) / 60 + Val(Mid(gw5, 10 * i - 5, 5)) / 3600
            If Mid(gw5, 10 * i, 1) = "S" Then pdk0 = -pdk0
            ' gw6 and gw7 hold 8-character fields scaled by tau: proper motions in milliarcseconds
            ' a year, already of arc, so neither takes the factor 15 of pde0.
            korRekt = tau * Val(Mid(gw6, 8 * i - 7, 8)) / 36000
            pde0 = pde0 + korRekt
            korDekl = tau * Val(Mid(gw7, 8 * i - 7, 8)) / 36000
            pdk0 = pdk0 + korDekl
            ' pde0 and pdk0 hold the sign and the tau term for star i before aberracja and
            ' precel(i) run.
            aberracja()
            precel(i)
        Next i
    End Sub
End Module
