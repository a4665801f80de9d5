Partial Module Proced

    ''' <summary>
    ''' Table of the triple chart (glowka3, lw "3"): two grids of cross aspects, C against A (l = 0,
    ''' grut3, set s2) and C against B (l = 1, grut4, set s1), their aspects taken as aspekty takes them, with the
    ''' orbs of set wh. trapor writes the labels and cells of each grid, ileasp its count.
    ''' </summary>
    Public Sub tabela3(ByVal graph As Graphics)
        Dim p, t1, t2, f1, i As Short
        Dim odch, najm, x0 As Double
        For p = 0 To 1
            l = p
            If l = 0 Then grut3() Else grut4()
            For t1 = 1 To 20
                For t2 = 1 To 20
                    av(t1, t2) = 0 : ay(t1, t2) = 0 : gr(t1, t2) = 0
                    If t(t1, t2) >= 1000 Then Continue For
                    najm = 1000
                    For f1 = 1 To 18
                        odch = Math.Abs(t(t1, t2) - KatAspektu(f1))
                        If zasp(wh, t1, t2, f1) > 0 And odch <= zasp(wh, t1, t2, f1) And odch < najm Then
                            najm = odch : av(t1, t2) = f1
                        End If
                    Next f1
                    If av(t1, t2) > 0 Then ay(t1, t2) = Int(najm)
                Next t2
            Next t1
            ' The lower part of the page, as tabelap draws its table.
            AktForm = 2 : hName("Arial") : hSize(10) : kredka(16)
            hlocate(36, 14 + 46 * l)
            hprint(If(l = 0, "C - A", "C - B"), graph)
            li = 0
            trapor(graph)
            ileasp(graph)
            ' The first row and column hold the labels trapor writes; the cells are 7 * ok wide
            ' and 5.5 * ow high, from x 3 + 322 * l and y 206.
            kredka(16) : x0 = 3 + 322 * l
            For i = 0 To h1 + 1
                hline(x0, 206 + 5.5 * ow * i, x0 + 7 * ok * (h2 + 1), 206 + 5.5 * ow * i, graph)
            Next i
            For i = 0 To h2 + 1
                hline(x0 + 7 * ok * i, 206, x0 + 7 * ok * i, 206 + 5.5 * ow * (h1 + 1), graph)
            Next i
        Next p
    End Sub

    ''' <summary>
    ''' Minor figures of a radix, after figuryPlanetarneDuze, in the aspect codes that
    ''' FiguryTranzytoweMale and figkolko give them: palec diabła (legs 135°, base 90°), trójkąt
    ''' twórczy (144°, 144°, 72°), statek (72°, 72°, 144°), łódź (36°, 36°, 72°), pudło (20°, 20°,
    ''' 40°, 60°, 80°, 100°), twardy prostokąt (45°, 45°, 135°, 135°, 180°, 180°) and wieniec (five
    ''' bodies 72° apart). Each record is the l0 code, then the sorted codes of all pairs. Every set of bodies whose pair codes are
    ''' exactly these is drawn by figkolko, numbered on after the major figures.
    ''' </summary>
    Public Sub figuryPlanetarneMale(ByVal graph As Graphics)
        Dim wzory() As String = {"15 04 15 15", "16 09 11 11", "17 09 09 11", "18 08 08 09",
                                 "19 03 14 16 16 17 18", "24 07 07 13 13 15 15", "22 09 09 09 09 09 11 11 11 11 11"}
        Dim ciala(18) As Byte
        Dim n, ile, i1, i2, i3, i4, i5, a1, a2 As Integer
        Dim pla As Short
        If odkryj = "" Then Exit Sub
        ' The bodies are filtered by the same options as the major figures.
        For pla = 1 To 18
            If s1(pla) >= 1000 Or bezdom1 = "t" And pla = 2 Or (pla = 13 Or pla = 14) And Not (figAscMC And bezdom1 <> "t") Or
                pla = 6 And Not (figCer And wysCer) Or pla = 12 And Not (figEri And wysEri) Or pla = 16 And Not (figCzK And wysCzK) Or
                pla = 17 And Not (figChi And wysChi) Or (pla = 15 Or pla = 18) And Not figWez Then Continue For
            n += 1 : ciala(n) = pla
        Next pla
        For Each wzor As String In wzory
            ' 3 pairs join 3 bodies, 6 join 4 and 10 join 5.
            ile = Choose(Len(wzor) \ 3 - 2, 3, 0, 0, 4, 0, 0, 0, 5)
            For i1 = 1 To n
                For i2 = i1 + 1 To n
                    For i3 = i2 + 1 To n
                        For i4 = If(ile = 3, 0, i3 + 1) To If(ile = 3, 0, n)
                            For i5 = If(ile < 5, 0, i4 + 1) To If(ile < 5, 0, n)
                                Dim zbior() As Byte = {ciala(i1), ciala(i2), ciala(i3), ciala(i4), ciala(i5)}
                                Dim kody As New List(Of String)
                                For a1 = 0 To ile - 1
                                    For a2 = a1 + 1 To ile - 1
                                        kody.Add(Format(av(zbior(a1), zbior(a2)), "00"))
                                    Next a2
                                Next a1
                                kody.Sort()
                                If Mid(wzor, 4) <> String.Join(" ", kody) Then Continue For
                                l = ile : l0 = Val(Left(wzor, 2)) : l1 = l1 + 1
                                For a1 = 1 To ile
                                    fig(a1) = zbior(a1 - 1)
                                Next a1
                                figkolko(graph)
                                If odkryj = "" Or gFlag = 0 Then Exit Sub
                            Next i5
                        Next i4
                    Next i3
                Next i2
            Next i1
        Next wzor
    End Sub

    ''' <summary>
    ''' The page of a print job (PrintPage of frm1, frmDruk and frmLupa). Mono's printer page (the
    ''' PostScript page of libgdiplus) places text in points whatever the page unit, and lines and
    ''' frames in the page unit, hundredths of an inch: text stood 1.39 times farther out than the
    ''' lines, and text in a layout rectangle (the cells of a table) was clipped away. There the
    ''' page is set in points scaled to hundredths of an inch, where both meet. A preview page and
    ''' Windows keep the page as it is.
    ''' </summary>
    Public Sub stronaWydruku(ByVal sender As Object, ByVal graph As Graphics)
        If Type.GetType("Mono.Runtime") Is Nothing OrElse CType(sender, Printing.PrintDocument).PrintController.IsPreview Then Exit Sub
        graph.PageUnit = GraphicsUnit.Point
        graph.ScaleTransform(0.72F, 0.72F)
    End Sub

End Module
