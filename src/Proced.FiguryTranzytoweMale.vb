' Searches lists of transit-to-natal contacts for multi-point figures and appends each find to the
' shared arrays figpla, figtra and figrad under the running count lp. It then prints a count
' headline and draws the entries. Each trasp(n) string is a run of 4-character records, a transit
' index followed by a natal index. Candidates are joined on shared indices and checked against the
' codes in av, avrad and avtra. After the search, entries get a kind number in ltra and are
' checked for repeated indices. figuryTranzyt mode returns before drawing, while gFlag = 2 or
' odkryj = "figtra" skips the search and only draws.
Partial Module Proced
    ''' <summary>
    ''' graph is only passed on to hprint and figkoltra. Results go to shared state: new entries are
    ''' appended after whatever lp held on entry, so a caller that wants a fresh list sets lp before
    ''' the call. Entries up to index 1000 are written without resizing, so figpla, figtra and
    ''' figrad must already reach index 1000.
    ''' </summary>
    Sub FiguryTranzytoweMale(graph As Graphics)
        ' Record fields are parsed into these Byte locals with CByte, so a field that is not
        ' numeric, or is above 255, throws instead of being skipped. The l7, l6, l8a and l5
        ' variants hold the natal half of a record, the l11, l12, l13 and l4 variants the transit
        ' half, and l8 to l16 hold record positions within a list.
        Dim l7, l6, l8a, l5, l5a, l5b As Byte
        Dim l11, l12, l13, l4, l4a, l4b As Byte
        Dim l8, l9, l10, l14, l15, l16 As Byte
        ' Short counters used by the klatka de-duplication and the final repeat check, where they
        ' are compared with lp.
        Dim l17, l18, l19 As Short
        ' Scratch strings used only by the klatka sort, indexed by lp; 1001 slots, grown with
        ' ReDim Preserve if lp passes the bound.
        Dim zap(1000) As String
        ' Round counter of the klatka chain; its value after the loop tells whether all rounds
        ' finished (9) or the chain was dropped early (below 9).
        Dim krok As Short
        ' Set at the start of each klatka round from the kind of the current chain front.
        Dim rodzaj As String = ""
        'Uwaga sekwencja figur jest inna niż trójwymiarowa
        '(sekwencja figur musi być odpowiednio zmieniona przy dodawaniu nowych figur)
        If Not (gFlag = 2 Or odkryj = "figtra") Then
            'palec diabła
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(14) Then
                ' Because And binds tighter than Or in the mode test above, chkFigura_fig applies
                ' only to figuryTranzyt mode, and lw = "k" only pairs with the Tra suffix. The
                ' first pass pairs every record of trasp(4) with every record of trasp(15). The
                ' second pass pairs records within trasp(15).
                If trasp(4) <> "" And trasp(15) <> "" Then
                    ' CByte(Len / 4) is the record count: 12 characters give 3 records. An empty
                    ' string gives 0, so the loop body is skipped. The strings need whole
                    ' 4-character records, because a length that is not a multiple of 4 is rounded
                    ' by CByte.
                    For l8 = 1 To CByte(Len(trasp(4)) / 4)
                        ' Record k starts at character 4k-3. For k = 2 the transit index is
                        ' characters 5-6 and the natal index characters 7-8, so l11 and l7 come
                        ' from the same record.
                        l11 = CByte(Mid(trasp(4), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(4), 4 * l8 - 1, 2))
                        ' Two tests follow for each pair. In the first, both records share the
                        ' transit (l11 = l12) and their natal points are coded 15 in avrad, giving
                        ' one transit and two natal points. In the second, both share the natal
                        ' point (l7 = l6) and the transits are coded 15 in av. They are separate
                        ' Ifs, not Else branches.
                        For l9 = 1 To CByte(Len(trasp(15)) / 4)
                            l12 = CByte(Mid(trasp(15), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(15), 4 * l9 - 1, 2))
                            'tranzyt na tranzytowym radix-ie równoległym
                            If l11 = l12 And avrad(l7, l6) = 15 Then
                                ' lp is raised before the write, so the new entry sits at index lp
                                ' and entries present before this routine keep their places.
                                lp = lp + 1
                                ' Past index 1000 the three arrays grow together, one slot per new
                                ' entry, so they keep the same upper bound and the same lp
                                ' addresses one figure in all three.
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "palec diabła"
                                ' Right(Str(n), 2) turns an index into a fixed 2-character field.
                                ' Str(5) is " 5" and Str(12) is " 12", so Right keeps " 5" and
                                ' "12". Only one transit field is stored here because both legs
                                ' share the transit.
                                figtra(lp) = Right(Str(l11), 2)
                                ' Two natal fields are joined: l7 = 3 and l6 = 10 give " 310". The
                                ' repeat check at the end splits such strings back into
                                ' 2-character fields.
                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                            End If
                            'tranzyt na tranzytowym połączeniu
                            If l7 = l6 And av(l11, l12) = 15 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "palec diabła"
                                ' Here the natal point is shared, so figtra takes both transits (2
                                ' and 8 give " 2 8") and figrad a single field.
                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                figrad(lp) = Right(Str(l7), 2)
                            End If
                        Next l9
                    Next l8
                    ' Second pass: both legs come from trasp(15) and the same-chart pair must be
                    ' coded 4. With the first pass, the legs are sought either in lists 4 and 15
                    ' or both in 15.
                    For l8 = 1 To CByte(Len(trasp(15)) / 4)
                        l11 = CByte(Mid(trasp(15), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(15), 4 * l8 - 1, 2))
                        ' l9 starts after l8, so each unordered pair of records is tried once and
                        ' no record is paired with itself. With 3 records the pairs are (1,2),
                        ' (1,3) and (2,3). When l8 is the last record the inner loop runs zero
                        ' times.
                        For l9 = l8 + 1 To CByte(Len(trasp(15)) / 4)
                            l12 = CByte(Mid(trasp(15), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(15), 4 * l9 - 1, 2))
                            'tranzyt na radix-owym radix-ie równoległym
                            If l11 = l12 And avrad(l7, l6) = 4 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "palec diabła"
                                figtra(lp) = Right(Str(l11), 2)
                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                            End If
                            'tranzyt na radix-owym połączeniu
                            If l7 = l6 And av(l11, l12) = 4 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "palec diabła"
                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                figrad(lp) = Right(Str(l7), 2)
                            End If
                        Next l9
                    Next l8
                End If
            End If
            'trójkąt twórczy
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(15) Then
                ' Same two-pass scheme as palec diabła with other lists and codes. First, legs
                ' from trasp(9) and trasp(11) with the same-chart pair coded 11. Then both legs
                ' from trasp(11) with the pair coded 9.
                If trasp(9) <> "" And trasp(11) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(9)) / 4)
                        l11 = CByte(Mid(trasp(9), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(9), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(11)) / 4)
                            l12 = CByte(Mid(trasp(11), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(11), 4 * l9 - 1, 2))
                            'tranzyt na tranzytowym radix-ie równoległym
                            If l11 = l12 And avrad(l7, l6) = 11 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "trójkąt twórczy"
                                figtra(lp) = Right(Str(l11), 2)
                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                            End If
                            'tranzyt na tranzytowym połączeniu
                            If l7 = l6 And av(l11, l12) = 11 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "trójkąt twórczy"
                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                figrad(lp) = Right(Str(l7), 2)
                            End If
                        Next l9
                    Next l8
                    For l8 = 1 To CByte(Len(trasp(11)) / 4)
                        l11 = CByte(Mid(trasp(11), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(11), 4 * l8 - 1, 2))
                        For l9 = l8 + 1 To CByte(Len(trasp(11)) / 4)
                            l12 = CByte(Mid(trasp(11), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(11), 4 * l9 - 1, 2))
                            'tranzyt na radix-owym radix-ie równoległym
                            If l11 = l12 And avrad(l7, l6) = 9 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "trójkąt twórczy"
                                figtra(lp) = Right(Str(l11), 2)
                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                            End If
                            'tranzyt na radix-owym połączeniu
                            If l7 = l6 And av(l11, l12) = 9 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "trójkąt twórczy"
                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                figrad(lp) = Right(Str(l7), 2)
                            End If
                        Next l9
                    Next l8
                End If
            End If
            'statek
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(16) Then
                ' Same guard as trójkąt twórczy, but the roles swap. The outer record comes from
                ' trasp(11), the inner one from trasp(9), and the pair code is 9. The second pass
                ' then pairs records within trasp(9) with code 11.
                If trasp(9) <> "" And trasp(11) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(11)) / 4)
                        l11 = CByte(Mid(trasp(11), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(11), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(9)) / 4)
                            l12 = CByte(Mid(trasp(9), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(9), 4 * l9 - 1, 2))
                            'tranzyt na tranzytowym radix-ie równoległym
                            If l11 = l12 And avrad(l7, l6) = 9 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "statek"
                                figtra(lp) = Right(Str(l11), 2)
                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                            End If
                            'tranzyt na tranzytowym połączeniu
                            If l7 = l6 And av(l11, l12) = 9 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "statek"
                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                figrad(lp) = Right(Str(l7), 2)
                            End If
                        Next l9
                    Next l8
                    For l8 = 1 To CByte(Len(trasp(9)) / 4)
                        l11 = CByte(Mid(trasp(9), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(9), 4 * l8 - 1, 2))
                        For l9 = l8 + 1 To CByte(Len(trasp(9)) / 4)
                            l12 = CByte(Mid(trasp(9), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(9), 4 * l9 - 1, 2))
                            'tranzyt na radix-owym radix-ie równoległym
                            If l11 = l12 And avrad(l7, l6) = 11 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "statek"
                                figtra(lp) = Right(Str(l11), 2)
                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                            End If
                            'tranzyt na radix-owym połączeniu
                            If l7 = l6 And av(l11, l12) = 11 Then
                                lp = lp + 1
                                If lp > 1000 Then
                                    ReDim Preserve figpla(lp)
                                    ReDim Preserve figtra(lp)
                                    ReDim Preserve figrad(lp)
                                End If
                                figpla(lp) = "statek"
                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                figrad(lp) = Right(Str(l7), 2)
                            End If
                        Next l9
                    Next l8
                End If
            End If
            'łódź
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(17) Then
                ' łódź is tested but not recorded: a match only sets the shared flag ok to 1, and
                ' lp and the figure arrays stay unchanged. Both loops read trasp(8) alone.
                If trasp(8) <> "" And trasp(8) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(8)) / 4)
                        l11 = CByte(Mid(trasp(8), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(8), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(8)) / 4)
                            l12 = CByte(Mid(trasp(8), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(8), 4 * l9 - 1, 2))
                            ' Both loops read the same list, so l8 <> l9 stops a record from
                            ' matching itself. This loop accepts avrad code 8 or av code 9; the
                            ' second loop swaps the two codes and uses l9 > l8 instead.
                            If (l8 <> l9) And ((l11 = l12 And avrad(l7, l6) = 8) Or (l7 = l6 And av(l11, l12) = 9)) Then
                                ok = 1
                            End If
                        Next l9
                    Next l8
                    For l8 = 1 To CByte(Len(trasp(8)) / 4)
                        l11 = CByte(Mid(trasp(8), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(8), 4 * l8 - 1, 2))
                        For l9 = l8 + 1 To CByte(Len(trasp(8)) / 4)
                            l12 = CByte(Mid(trasp(8), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(8), 4 * l9 - 1, 2))
                            If (l11 = l12 And avrad(l7, l6) = 9) Or (l7 = l6 And av(l11, l12) = 8) Then
                                ok = 1
                            End If
                        Next l9
                    Next l8
                End If
            End If
            'pudło
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(18) Then
                ' First pudło group. Two records from trasp(14) (l8 < l9) and one from trasp(3)
                ' must form a triangle. Transit form: three different transits on one natal point,
                ' with av codes 17, 18 and 16 for the pairs (l11,l12), (l11,l13) and (l12,l13).
                ' Natal form: one transit on three different natal points, with the same codes in
                ' avrad.
                If trasp(3) <> "" And trasp(14) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(14)) / 4)
                        l11 = CByte(Mid(trasp(14), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(14), 4 * l8 - 1, 2))
                        For l9 = l8 + 1 To CByte(Len(trasp(14)) / 4)
                            l12 = CByte(Mid(trasp(14), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(14), 4 * l9 - 1, 2))
                            For l10 = 1 To CByte(Len(trasp(3)) / 4)
                                l13 = CByte(Mid(trasp(3), 4 * l10 - 3, 2))
                                l8a = CByte(Mid(trasp(3), 4 * l10 - 1, 2))
                                'tranzyt na tranzytowych połączeniach
                                If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                    l7 = l6 And l6 = l8a And l7 = l8a And
                                    av(l11, l12) = 17 And av(l11, l13) = 18 And av(l12, l13) = 16 Then
                                    ' Example: transits 5, 7 and 11 on natal point 2 pass if
                                    ' av(5,7) = 17, av(5,11) = 18 and av(7,11) = 16. The entry
                                    ' stores figtra " 5 711" and figrad " 2".
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                    figrad(lp) = Right(Str(l7), 2)
                                End If
                                'tranzyt na radix-owych połączeniach
                                If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                    l11 = l12 And l12 = l13 And l11 = l13 And
                                    avrad(l7, l6) = 17 And avrad(l7, l8a) = 18 And avrad(l6, l8a) = 16 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right(Str(l11), 2)
                                    figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                End If
                            Next l10
                        Next l9
                        ' This runs inside the trasp(14) loop, so l11 and l7 keep the outer
                        ' record. The second leg now comes from trasp(16) instead of a second
                        ' trasp(14) record, and the codes become 3, 18 and 14. l9 starts at 1
                        ' because the two lists differ.
                        If trasp(16) <> "" Then
                            For l9 = 1 To CByte(Len(trasp(16)) / 4)
                                l12 = CByte(Mid(trasp(16), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(16), 4 * l9 - 1, 2))
                                For l10 = 1 To CByte(Len(trasp(3)) / 4)
                                    l13 = CByte(Mid(trasp(3), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(3), 4 * l10 - 1, 2))
                                    'tranzyt na tranzytowych połączeniach
                                    If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                        l7 = l6 And l6 = l8a And l7 = l8a And
                                        av(l11, l12) = 3 And av(l11, l13) = 18 And av(l12, l13) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2)
                                    End If
                                    'tranzyt na radix-owych połączeniach
                                    If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                        l11 = l12 And l12 = l13 And l11 = l13 And
                                        avrad(l7, l6) = 3 And avrad(l7, l8a) = 18 And avrad(l6, l8a) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                    End If
                                Next l10
                            Next l9
                        End If
                        ' Only trasp(18) is tested here; trasp(3) is already known to be non-empty
                        ' from the block's guard. l12 comes from trasp(3) and l13 from trasp(18),
                        ' with codes 16, 3 and 14 for the three pairs.
                        If trasp(18) <> "" Then
                            For l9 = 1 To CByte(Len(trasp(3)) / 4)
                                l12 = CByte(Mid(trasp(3), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(3), 4 * l9 - 1, 2))
                                For l10 = 1 To CByte(Len(trasp(18)) / 4)
                                    l13 = CByte(Mid(trasp(18), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(18), 4 * l10 - 1, 2))
                                    'tranzyt na tranzytowych połączeniach
                                    If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                        l7 = l6 And l6 = l8a And l7 = l8a And
                                        av(l11, l12) = 16 And av(l11, l13) = 3 And av(l12, l13) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2)
                                    End If
                                    'tranzyt na radix-owych połączeniach
                                    If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                        l11 = l12 And l12 = l13 And l11 = l13 And
                                        avrad(l7, l6) = 16 And avrad(l7, l8a) = 3 And avrad(l6, l8a) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                    End If
                                Next l10
                            Next l9
                        End If
                    Next l8
                End If
                ' More pudło triangles, with one leg in each of trasp(14), trasp(17) and trasp(18)
                ' and codes 14, 3 and 16. All three lists must be non-empty. Every combination is
                ' tried, so lists of 2, 3 and 4 records give 24 tests.
                If trasp(14) <> "" And trasp(17) <> "" And trasp(18) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(14)) / 4)
                        l11 = CByte(Mid(trasp(14), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(14), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(17)) / 4)
                            l12 = CByte(Mid(trasp(17), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(17), 4 * l9 - 1, 2))
                            For l10 = 1 To CByte(Len(trasp(18)) / 4)
                                l13 = CByte(Mid(trasp(18), 4 * l10 - 3, 2))
                                l8a = CByte(Mid(trasp(18), 4 * l10 - 1, 2))
                                'tranzyt na tranzytowych połączeniach
                                If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                    l7 = l6 And l6 = l8a And l7 = l8a And
                                    av(l11, l12) = 14 And av(l11, l13) = 3 And av(l12, l13) = 16 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                    figrad(lp) = Right(Str(l7), 2)
                                End If
                                'tranzyt na radix-owych połączeniach
                                If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                    l11 = l12 And l12 = l13 And l11 = l13 And
                                    avrad(l7, l6) = 14 And avrad(l7, l8a) = 3 And avrad(l6, l8a) = 16 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right(Str(l11), 2)
                                    figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                End If
                            Next l10
                        Next l9
                    Next l8
                End If
                ' trasp(16) supplies the first leg here. Two inner groups pair it with trasp(14)
                ' and trasp(17) (codes 3, 18, 14) or with trasp(3) and trasp(18) (codes 14, 17,
                ' 14). Each group has its own guard, so one empty list skips only that group.
                If trasp(16) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(16)) / 4)
                        l11 = CByte(Mid(trasp(16), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(16), 4 * l8 - 1, 2))
                        If trasp(14) <> "" And trasp(17) <> "" Then
                            For l9 = 1 To CByte(Len(trasp(14)) / 4)
                                l12 = CByte(Mid(trasp(14), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(14), 4 * l9 - 1, 2))
                                For l10 = 1 To CByte(Len(trasp(17)) / 4)
                                    l13 = CByte(Mid(trasp(17), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(17), 4 * l10 - 1, 2))
                                    'tranzyt na tranzytowych połączeniach
                                    If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                        l7 = l6 And l6 = l8a And l7 = l8a And
                                        av(l11, l12) = 3 And av(l11, l13) = 18 And av(l12, l13) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2)
                                    End If
                                    'tranzyt na radix-owych połączeniach
                                    If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                        l11 = l12 And l12 = l13 And l11 = l13 And
                                        avrad(l7, l6) = 3 And avrad(l7, l8a) = 18 And avrad(l6, l8a) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                    End If
                                Next l10
                            Next l9
                        End If
                        If trasp(3) <> "" And trasp(18) <> "" Then
                            For l9 = 1 To CByte(Len(trasp(3)) / 4)
                                l12 = CByte(Mid(trasp(3), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(3), 4 * l9 - 1, 2))
                                For l10 = 1 To CByte(Len(trasp(18)) / 4)
                                    l13 = CByte(Mid(trasp(18), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(18), 4 * l10 - 1, 2))
                                    'tranzyt na tranzytowych połączeniach
                                    If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                        l7 = l6 And l6 = l8a And l7 = l8a And
                                        av(l11, l12) = 14 And av(l11, l13) = 17 And av(l12, l13) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2)
                                    End If
                                    'tranzyt na radix-owych połączeniach
                                    If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                        l11 = l12 And l12 = l13 And l11 = l13 And
                                        avrad(l7, l6) = 14 And avrad(l7, l8a) = 17 And avrad(l6, l8a) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                    End If
                                Next l10
                            Next l9
                        End If
                    Next l8
                End If
                ' Four-point pudło. Records A (l11,l7) and D (l4,l5) come from trasp(14), and B
                ' (l12,l6) and C (l13,l8a) from trasp(3), with D after A and C after B. The
                ' transit form needs A and B on natal N1, C and D on natal N2, A and C on transit
                ' T1, and B and D on transit T2. It also needs avrad(N1,N2) = 18 and av(T1,T2) =
                ' 16.
                If trasp(14) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(14)) / 4)
                        l11 = CByte(Mid(trasp(14), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(14), 4 * l8 - 1, 2))
                        If trasp(3) <> "" Then
                            For l9 = 1 To CByte(Len(trasp(3)) / 4)
                                l12 = CByte(Mid(trasp(3), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(3), 4 * l9 - 1, 2))
                                For l10 = l9 + 1 To CByte(Len(trasp(3)) / 4)
                                    l13 = CByte(Mid(trasp(3), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(3), 4 * l10 - 1, 2))
                                    ' D starts after A and C after B, so the same two records of a
                                    ' list are not tried in both orders.
                                    For l14 = l8 + 1 To CByte(Len(trasp(14)) / 4)
                                        l4 = CByte(Mid(trasp(14), 4 * l14 - 3, 2))
                                        l5 = CByte(Mid(trasp(14), 4 * l14 - 1, 2))
                                        'tranzyt na tranzytowych połączeniach
                                        If (l7 = l6) And (l8a = l5) And (l7 <> l8a) And (l6 <> l5) And
                                            (l11 = l13) And (l12 = l4) And (l11 <> l12) And (l13 <> l4) And
                                            avrad(l7, l8a) = 18 And av(l11, l12) = 16 Then
                                            ' Example: A = (5,2), B = (7,2), C = (5,9) and D =
                                            ' (7,9) close the rectangle. If the codes hold, figtra
                                            ' becomes " 5 7" and figrad " 2 9".
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "pudło"
                                            figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                            figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                        End If
                                        'tranzyt na radix-owych połączeniach
                                        If (l11 = l12) And (l13 = l4) And (l11 <> l13) And (l12 <> l4) And
                                            (l7 = l8a) And (l6 = l5) And (l7 <> l6) And (l8a <> l5) And
                                            av(l11, l13) = 18 And avrad(l7, l6) = 16 Then
                                            ' Natal form of the same four-point shape. A and B
                                            ' share transit T1, C and D share T2, A and C share
                                            ' natal N1, and B and D share N2. The codes swap
                                            ' sides: 18 for the transit pair and 16 for the natal
                                            ' pair. figtra takes l11 and l13.
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "pudło"
                                            figtra(lp) = Right(Str(l11), 2) + Right(Str(l13), 2)
                                            figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                                        End If
                                    Next l14
                                Next l10
                                ' This runs inside the B loop, so A and B stay fixed while C comes
                                ' from trasp(17) and D from trasp(16). Four tests follow, covering
                                ' both index layouts with the codes 14 and 18 in both orders.
                                If trasp(16) <> "" And trasp(17) <> "" Then
                                    For l10 = 1 To CByte(Len(trasp(17)) / 4)
                                        l13 = CByte(Mid(trasp(17), 4 * l10 - 3, 2))
                                        l8a = CByte(Mid(trasp(17), 4 * l10 - 1, 2))
                                        For l14 = 1 To CByte(Len(trasp(16)) / 4)
                                            l4 = CByte(Mid(trasp(16), 4 * l14 - 3, 2))
                                            l5 = CByte(Mid(trasp(16), 4 * l14 - 1, 2))
                                            'tranzyt na tranzytowych połączeniach
                                            If (l7 = l6) And (l8a = l5) And (l7 <> l8a) And (l6 <> l5) And
                                                (l11 = l13) And (l12 = l4) And (l11 <> l12) And (l13 <> l4) And
                                                avrad(l7, l8a) = 14 And av(l11, l12) = 18 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                            End If
                                            'tranzyt na radix-owych połączeniach
                                            If (l11 = l12) And (l13 = l4) And (l11 <> l13) And (l12 <> l4) And
                                                (l7 = l8a) And (l6 = l5) And (l7 <> l6) And (l8a <> l5) And
                                                av(l11, l13) = 14 And avrad(l7, l6) = 18 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l13), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                                            End If
                                            'tranzyt na radix-owym i tranzytowym połączeniach
                                            If (l7 = l8a) And (l6 = l5) And (l7 <> l6) And (l8a <> l5) And
                                                (l11 = l12) And (l13 = l4) And (l11 <> l13) And (l12 <> l4) And
                                                avrad(l7, l6) = 14 And av(l11, l13) = 18 Then
                                                ' Uses the natal-form layout of the test above with
                                                ' the codes exchanged: the natal pair carries 14 and
                                                ' the transit pair 18.
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l13), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                                            End If
                                            'tranzyt na tranzytowym i radix-owym połączeniach
                                            If (l11 = l13) And (l12 = l4) And (l11 <> l12) And (l13 <> l4) And
                                                (l7 = l6) And (l8a = l5) And (l7 <> l8a) And (l6 <> l5) And
                                                av(l11, l12) = 14 And avrad(l7, l8a) = 18 Then
                                                ' Uses the transit-form layout with transits coded
                                                ' 14 and natal points 18, the reverse of the first
                                                ' test in this group.
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                            End If
                                        Next l14
                                    Next l10
                                End If
                            Next l9
                        End If
                    Next l8
                End If
                ' Rectangles with A and D from trasp(3) (D after A), B from trasp(18) and C from
                ' trasp(16). Both same-chart pairs must be coded 14, and only the plain transit
                ' and natal forms are tested.
                If trasp(3) <> "" And trasp(16) <> "" And trasp(18) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(3)) / 4)
                        l11 = CByte(Mid(trasp(3), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(3), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(18)) / 4)
                            l12 = CByte(Mid(trasp(18), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(18), 4 * l9 - 1, 2))
                            For l10 = 1 To CByte(Len(trasp(16)) / 4)
                                l13 = CByte(Mid(trasp(16), 4 * l10 - 3, 2))
                                l8a = CByte(Mid(trasp(16), 4 * l10 - 1, 2))
                                For l14 = l8 + 1 To CByte(Len(trasp(3)) / 4)
                                    l4 = CByte(Mid(trasp(3), 4 * l14 - 3, 2))
                                    l5 = CByte(Mid(trasp(3), 4 * l14 - 1, 2))
                                    'tranzyt na tranzytowych połączeniach
                                    If (l7 = l6) And (l8a = l5) And (l7 <> l8a) And (l6 <> l5) And
                                        (l11 = l13) And (l12 = l4) And (l11 <> l12) And (l13 <> l4) And
                                        avrad(l7, l8a) = 14 And av(l11, l12) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                    End If
                                    'tranzyt na radix-owych połączeniach
                                    If (l11 = l12) And (l13 = l4) And (l11 <> l13) And (l12 <> l4) And
                                        (l7 = l8a) And (l6 = l5) And (l7 <> l6) And (l8a <> l5) And
                                        av(l11, l13) = 14 And avrad(l7, l6) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                                    End If
                                Next l14
                            Next l10
                        Next l9
                    Next l8
                End If
                ' Four legs from trasp(17), trasp(18), trasp(14) and trasp(3).
                ' This needs all four lists non-empty.
                If trasp(3) <> "" And trasp(14) <> "" And trasp(17) <> "" And trasp(18) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(17)) / 4)
                        l11 = CByte(Mid(trasp(17), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(17), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(18)) / 4)
                            l12 = CByte(Mid(trasp(18), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(18), 4 * l9 - 1, 2))
                            For l10 = 1 To CByte(Len(trasp(14)) / 4)
                                l13 = CByte(Mid(trasp(14), 4 * l10 - 3, 2))
                                l8a = CByte(Mid(trasp(14), 4 * l10 - 1, 2))
                                ' l14 starts at 1 because D comes from trasp(3), a different list
                                ' from A's trasp(17), so there is no repeated pair to skip.
                                For l14 = 1 To CByte(Len(trasp(3)) / 4)
                                    l4 = CByte(Mid(trasp(3), 4 * l14 - 3, 2))
                                    l5 = CByte(Mid(trasp(3), 4 * l14 - 1, 2))
                                    'tranzyt na tranzytowych połączeniach
                                    If (l7 = l6) And (l8a = l5) And (l7 <> l8a) And (l6 <> l5) And
                                        (l11 = l13) And (l12 = l4) And (l11 <> l12) And (l13 <> l4) And
                                        avrad(l7, l8a) = 14 And av(l11, l12) = 16 Then
                                        ' Four tests as in the trasp(16)/trasp(17) group, using
                                        ' codes 14 and 16 instead of 14 and 18: the two plain
                                        ' forms first, then the two mixed forms.
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                    End If
                                    'tranzyt na radix-owych połączeniach
                                    If (l11 = l12) And (l13 = l4) And (l11 <> l13) And (l12 <> l4) And
                                        (l7 = l8a) And (l6 = l5) And (l7 <> l6) And (l8a <> l5) And
                                        av(l11, l13) = 14 And avrad(l7, l6) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                                    End If
                                    'tranzyt na radix-owym i tranzytowym połączeniach
                                    If (l7 = l8a) And (l6 = l5) And (l7 <> l6) And (l8a <> l5) And
                                        (l11 = l12) And (l13 = l4) And (l11 <> l13) And (l12 <> l4) And
                                        avrad(l7, l6) = 14 And av(l11, l13) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l13), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2)
                                    End If
                                    'tranzyt na tranzytowym i radix-owym połączeniach
                                    If (l11 = l13) And (l12 = l4) And (l11 <> l12) And (l13 <> l4) And
                                        (l7 = l6) And (l8a = l5) And (l7 <> l8a) And (l6 <> l5) And
                                        av(l11, l12) = 14 And avrad(l7, l8a) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                    End If
                                Next l14
                            Next l10
                        Next l9
                    Next l8
                End If
            End If
            'wachlarz i zamek
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(19) Then
                ' wachlarz and zamek are only detected here: a match sets ok to 1 and adds no
                ' entry. The first loop pairs trasp(17) with trasp(14) (avrad 14 or av 17). The
                ' second pairs records within trasp(14) (avrad 17 or av 14).
                If trasp(14) <> "" And trasp(17) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(17)) / 4)
                        l11 = CByte(Mid(trasp(17), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(17), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(14)) / 4)
                            l12 = CByte(Mid(trasp(14), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(14), 4 * l9 - 1, 2))
                            If l8 <> l9 And (l11 = l12 And avrad(l7, l6) = 14 Or l7 = l6 And av(l11, l12) = 17) Then
                                ok = 1
                            End If
                        Next l9
                    Next l8
                    For l8 = 1 To CByte(Len(trasp(14)) / 4)
                        l11 = CByte(Mid(trasp(14), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(14), 4 * l8 - 1, 2))
                        For l9 = l8 + 1 To CByte(Len(trasp(14)) / 4)
                            l12 = CByte(Mid(trasp(14), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(14), 4 * l9 - 1, 2))
                            If (l11 = l12 And avrad(l7, l6) = 17) Or (l7 = l6 And av(l11, l12) = 14) Then
                                ok = 1
                            End If
                        Next l9
                    Next l8
                End If
            End If
            'trapez i palec boży
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(20) Then
                ' The same flag-only check for trapez and palec boży, pairing trasp(14) with
                ' trasp(16) and then records within trasp(16), using codes 16 and 14.
                If trasp(14) <> "" And trasp(16) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(14)) / 4)
                        l11 = CByte(Mid(trasp(14), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(14), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(16)) / 4)
                            l12 = CByte(Mid(trasp(16), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(16), 4 * l9 - 1, 2))
                            If l8 <> l9 And (((l11 = l12) And (avrad(l7, l6) = 16)) Or ((l7 = l6) And av(l11, l12) = 14)) Then
                                ok = 1
                            End If
                        Next l9
                    Next l8
                    For l8 = 1 To CByte(Len(trasp(16)) / 4)
                        l11 = CByte(Mid(trasp(16), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(16), 4 * l8 - 1, 2))
                        For l9 = l8 + 1 To CByte(Len(trasp(16)) / 4)
                            l12 = CByte(Mid(trasp(16), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(16), 4 * l9 - 1, 2))
                            If ((l11 = l12) And (avrad(l7, l6) = 14)) Or ((l7 = l6) And av(l11, l12) = 16) Then
                                ok = 1
                            End If
                        Next l9
                    Next l8
                End If
            End If
            'wieniec
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(21) Then
                ' wieniec nests up to six record loops over trasp(9) and trasp(11). A is (l11,l7)
                ' from trasp(9), B is (l12,l6) from trasp(11), and C is (l13,l8a); D, E and F use
                ' the l4, l4a and l4b variables. With 5 records in each list, the first inner
                ' layout alone makes 2500 tests per outer B record.
                If trasp(9) <> "" And trasp(11) <> "" Then
                    For l8 = 1 To CByte(Len(trasp(9)) / 4)
                        l11 = CByte(Mid(trasp(9), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(9), 4 * l8 - 1, 2))
                        For l9 = 1 To CByte(Len(trasp(11)) / 4)
                            l12 = CByte(Mid(trasp(11), 4 * l9 - 3, 2))
                            l6 = CByte(Mid(trasp(11), 4 * l9 - 1, 2))
                            For l10 = l8 + 1 To CByte(Len(trasp(9)) / 4)
                                l13 = CByte(Mid(trasp(9), 4 * l10 - 3, 2))
                                l8a = CByte(Mid(trasp(9), 4 * l10 - 1, 2))
                                For l14 = 1 To CByte(Len(trasp(11)) / 4)
                                    l4 = CByte(Mid(trasp(11), 4 * l14 - 3, 2))
                                    l5 = CByte(Mid(trasp(11), 4 * l14 - 1, 2))
                                    For l15 = 1 To CByte(Len(trasp(9)) / 4)
                                        l4a = CByte(Mid(trasp(9), 4 * l15 - 3, 2))
                                        l5a = CByte(Mid(trasp(9), 4 * l15 - 1, 2))
                                        For l16 = l15 + 1 To CByte(Len(trasp(9)) / 4)
                                            l4b = CByte(Mid(trasp(9), 4 * l16 - 3, 2))
                                            l5b = CByte(Mid(trasp(9), 4 * l16 - 1, 2))
                                            'tranzyt na 3 tranzytowych połączeniach
                                            If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                                (l11 = l4) And (l12 = l4a) And (l13 = l4b) And
                                                (l4 <> l4a) And (l4a <> l4b) And (l4 <> l4b) And
                                                (l7 = l6) And (l7 = l8a) And (l6 = l8a) And
                                                (l7 <> l5) And (l6 <> l5a) And (l8a <> l5b) And
                                                (l5 = l5a) And (l5a = l5b) And (l5 = l5b) And
                                                avrad(l7, l5) = 11 And
                                                av(l11, l12) = 9 And av(l11, l13) = 11 And av(l12, l13) = 11 Then
                                                ' Transit form: three different transits T1, T2 and
                                                ' T3 (l11, l12, l13) on one natal N (l7 = l6 = l8a).
                                                ' D, E and F repeat the same transits on a second
                                                ' natal M (l5 = l5a = l5b, not N). It needs
                                                ' avrad(N,M) = 11 and av codes 9, 11, 11 for T1T2,
                                                ' T1T3 and T2T3. Transits 4, 6 and 8 on natals 2 and
                                                ' 10 store " 4 6 8" and " 210".
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l5), 2)
                                            End If
                                            'tranzyt na 3 radix-owe połączenia
                                            If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                                (l7 = l5) And (l6 = l5a) And (l8a = l5b) And
                                                (l5 <> l5a) And (l5a <> l5b) And (l5 <> l5b) And
                                                (l11 = l12) And (l11 = l13) And (l12 = l13) And
                                                (l11 <> l4) And (l12 <> l4a) And (l13 <> l4b) And
                                                (l4 = l4a) And (l4a = l4b) And (l4 = l4b) And
                                                av(l11, l4) = 11 And avrad(l7, l6) = 9 And avrad(l7, l8a) = 11 And avrad(l6, l8a) = 11 Then
                                                ' Natal form: three different natal points N1, N2
                                                ' and N3 (l7, l6, l8a) share transit T. D, E and F
                                                ' link them in the same order to a second transit U.
                                                ' It needs av(T,U) = 11 and avrad codes 9, 11, 11.
                                                ' figtra keeps T and U, and figrad the three natal
                                                ' points.
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l4), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                            End If
                                        Next l16
                                    Next l15
                                Next l14
                                ' Second layout: D and E now come from trasp(9) (E after D) and F
                                ' from trasp(11). The triangle codes change accordingly to 11, 11,
                                ' 9 for the pairs (1,2), (1,3) and (2,3).
                                For l14 = 1 To CByte(Len(trasp(9)) / 4)
                                    l4 = CByte(Mid(trasp(9), 4 * l14 - 3, 2))
                                    l5 = CByte(Mid(trasp(9), 4 * l14 - 1, 2))
                                    For l15 = l14 + 1 To CByte(Len(trasp(9)) / 4)
                                        l4a = CByte(Mid(trasp(9), 4 * l15 - 3, 2))
                                        l5a = CByte(Mid(trasp(9), 4 * l15 - 1, 2))
                                        For l16 = 1 To CByte(Len(trasp(11)) / 4)
                                            l4b = CByte(Mid(trasp(11), 4 * l16 - 3, 2))
                                            l5b = CByte(Mid(trasp(11), 4 * l16 - 1, 2))
                                            'tranzyt na 3 tranzytowe połączenia
                                            If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                                (l11 = l4) And (l12 = l4a) And (l13 = l4b) And
                                                (l4 <> l4a) And (l4a <> l4b) And (l4 <> l4b) And
                                                (l7 = l6) And (l7 = l8a) And (l6 = l8a) And
                                                (l7 <> l5) And (l6 <> l5a) And (l8a <> l5b) And
                                                (l5 = l5a) And (l5a = l5b) And (l5 = l5b) And
                                                avrad(l7, l5) = 11 And
                                                av(l11, l12) = 11 And av(l11, l13) = 11 And av(l12, l13) = 9 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l5), 2)
                                            End If
                                            'tranzyt na 3 radix-owe połączenia
                                            If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                                (l7 = l5) And (l6 = l5a) And (l8a = l5b) And
                                                (l5 <> l5a) And (l5a <> l5b) And (l5 <> l5b) And
                                                (l11 = l12) And (l11 = l13) And (l12 = l13) And
                                                (l11 <> l4) And (l12 <> l4a) And (l13 <> l4b) And
                                                (l4 = l4a) And (l4a = l4b) And (l4 = l4b) And
                                                av(l11, l4) = 11 And avrad(l7, l6) = 11 And avrad(l7, l8a) = 11 And avrad(l6, l8a) = 9 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l4), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                            End If
                                        Next l16
                                    Next l15
                                Next l14
                            Next l10
                            ' Third layout: C comes from trasp(11) after B, and D from trasp(9)
                            ' after A. These tests check no av or avrad codes. Four pairwise
                            ' different transits on one shared natal point, or one transit on four
                            ' pairwise different natal points, is enough to add an entry.
                            For l10 = l9 + 1 To CByte(Len(trasp(11)) / 4)
                                l13 = CByte(Mid(trasp(11), 4 * l10 - 3, 2))
                                l8a = CByte(Mid(trasp(11), 4 * l10 - 1, 2))
                                For l14 = l8 + 1 To CByte(Len(trasp(9)) / 4)
                                    l4 = CByte(Mid(trasp(9), 4 * l14 - 3, 2))
                                    l5 = CByte(Mid(trasp(9), 4 * l14 - 1, 2))
                                    'tranzyt na radix-ie
                                    If (l7 = l6) And (l6 = l8a) And (l8a = l5) And
                                        (l11 <> l12) And (l12 <> l13) And (l13 <> l4) And
                                        (l11 <> l13) And (l11 <> l4) And (l12 <> l4) Then
                                        ' All six pairs among the four transits are compared.
                                        ' Transits 3, 5, 7 and 9 on natal point 1 store figtra " 3
                                        ' 5 7 9" and figrad " 1".
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "wieniec"
                                        figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2) + Right(Str(l4), 2)
                                        figrad(lp) = Right(Str(l7), 2)
                                    End If
                                    'tranzyt na radix-owych planetach
                                    If (l11 = l12) And (l12 = l13) And (l13 = l4) And
                                        (l7 <> l6) And (l6 <> l8a) And (l8a <> l5) And
                                        (l7 <> l8a) And (l7 <> l5) And (l6 <> l5) Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "wieniec"
                                        figtra(lp) = Right(Str(l11), 2)
                                        figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2) + Right(Str(l5), 2)
                                    End If
                                Next l14
                                ' Fourth layout: D and E come from trasp(11) (E after D) and F
                                ' from trasp(9). The index tests match the three-transit and
                                ' three-natal forms, but no codes are checked.
                                For l14 = 1 To CByte(Len(trasp(11)) / 4)
                                    l4 = CByte(Mid(trasp(11), 4 * l14 - 3, 2))
                                    l5 = CByte(Mid(trasp(11), 4 * l14 - 1, 2))
                                    For l15 = l14 + 1 To CByte(Len(trasp(11)) / 4)
                                        l4a = CByte(Mid(trasp(11), 4 * l15 - 3, 2))
                                        l5a = CByte(Mid(trasp(11), 4 * l15 - 1, 2))
                                        For l16 = 1 To CByte(Len(trasp(9)) / 4)
                                            l4b = CByte(Mid(trasp(9), 4 * l16 - 3, 2))
                                            l5b = CByte(Mid(trasp(9), 4 * l16 - 1, 2))
                                            'tranzyt na 3 tranzytowe połączenia
                                            If (l7 = l6) And (l6 = l8a) And (l7 = l8a) And
                                                (l7 <> l5) And (l6 <> l5a) And (l8a <> l5b) And
                                                (l5 = l5a) And (l5a = l5b) And (l5 = l5b) And
                                                (l11 = l4) And (l12 = l4a) And (l13 = l4b) And
                                                (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                                (l4 <> l4a) And (l4a <> l4b) And (l4 <> l4b) Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l5), 2)
                                            ElseIf (l7 = l6) And (l6 = l8a) And (l7 = l8a) And
                                                (l7 <> l5) And (l6 <> l5a) And (l8a <> l5b) And
                                                (l5 = l5a) And (l5a = l5b) And (l5 = l5b) And
                                                (l11 = l4) And (l12 = l4a) And (l13 = l4b) And
                                                (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                                (l4 <> l4a) And (l4a <> l4b) And (l4 <> l4b) Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l5), 2)
                                            End If
                                            'tranzyt na 3 radix-owe połączenia
                                            If (l11 = l12) And (l12 = l13) And (l11 = l13) And
                                                (l11 <> l4) And (l12 <> l4a) And (l13 <> l4b) And
                                                (l4 = l4a) And (l4a = l4b) And (l4 = l4b) And
                                                (l7 = l5) And (l6 = l5a) And (l8a = l5b) And
                                                (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                                (l5 <> l5a) And (l5a <> l5b) And (l5 <> l5b) Then
                                                ' Natal counterpart: one transit on three different
                                                ' natal points, which D, E and F tie in the same
                                                ' order to a second transit. figtra stores l11 and
                                                ' l4.
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "wieniec"
                                                figtra(lp) = Right(Str(l11), 2) + Right(Str(l4), 2)
                                                figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                            End If
                                        Next l16
                                    Next l15
                                Next l14
                            Next l10
                        Next l9
                    Next l8
                End If
            End If
            'klatka
            If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                horoskop = "figuryTranzyt" And chkFigura_fig(22) Then
                ' klatka builds chains instead of fixed shapes. Each trasp(14) record seeds a
                ' chain that grows hop by hop through the positions in s and sA. A chain is kept
                ' only if it closes back on its seed, and kept chains are then sorted and
                ' de-duplicated.
                If trasp(14) <> "" Then
                    ' ls marks where this block's entries begin; the de-duplication and compaction
                    ' below touch only ls + 1 to lp.
                    ls = lp
                    For l8 = 1 To CByte(Len(trasp(14)) / 4)
                        ' A slot is reserved before it is known whether the chain closes. Each
                        ' path that rejects the chain hands the slot back with lp = lp - 1.
                        lp = lp + 1
                        If lp > 1000 Then
                            ReDim Preserve figpla(lp)
                            ReDim Preserve figtra(lp)
                            ReDim Preserve figrad(lp)
                        End If
                        l11 = CByte(Mid(trasp(14), 4 * l8 - 3, 2))
                        l7 = CByte(Mid(trasp(14), 4 * l8 - 1, 2))
                        ' The seed fields are copied as raw 2-character text from the record. Kept
                        ' entries are rewritten in Right(Str()) form by the sort below before
                        ' entries are compared.
                        figtra(lp) = Mid(trasp(14), 4 * l8 - 3, 2)
                        figrad(lp) = Mid(trasp(14), 4 * l8 - 1, 2)
                        ' Picks the start point. If the transit lies below the natal point and
                        ' less than 180 apart, the chain starts at the transit and its front is
                        ' the natal point. Otherwise it starts at the natal point with the transit
                        ' as front. For s(l11) = 40 and sA(l7) = 100: zet0 = 40, zet = 100, l =
                        ' l7, and the first round uses the natal-front tests.
                        If s(l11) < sA(l7) And Math.Abs(s(l11) - sA(l7)) < 180 Then
                            zet0 = s(l11)
                            zet = sA(l7)
                            wyraz0 = "tranzyt"
                            wyraz = "radix"
                            l = l7
                        Else
                            zet0 = sA(l7)
                            zet = s(l11)
                            wyraz0 = "radix"
                            wyraz = "tranzyt"
                            l = l11
                        End If
                        ' krok runs from 3 to 8, so six rounds. Each round must add at least one
                        ' hop, so a kept chain holds its two seed fields plus six or more hop
                        ' fields, at least eight across figtra and figrad.
                        For krok = 3 To 8
                            rodzaj = wyraz
                            wyraz = ""
                            ' The scan continues after a hop, so later pl values are tested
                            ' against the moved front, and one round can add several points. The
                            ' two tests for one pl run in turn, so the second sees l and zet
                            ' already changed by the first.
                            For pl As Short = 1 To 18
                                ' rodzaj tells which kind of point the chain currently ends on.
                                ' It picks the table for the next step. av links transit to
                                ' transit, avrad links natal to natal, and avtra always takes
                                ' the transit index first and the natal index second.
                                If rodzaj = "tranzyt" Then 'tranzyt na radix-ie
                                    ' wyraz is cleared once per round, so after the scan it
                                    ' holds what the last matching test set. If it is still
                                    ' empty at the end of a round, the chain is dropped.
                                    ' A candidate joins the chain only if it lies ahead of the
                                    ' current front by less than a half circle, with the wrap
                                    ' at 360 allowed. For example, zet = 350 and s(pl) = 20:
                                    ' s(pl) < zet and the gap is 330 > 180, so the candidate
                                    ' counts as 30 degrees ahead.
                                    If av(pl, l) = 14 And
                                        ((s(pl) > zet And Math.Abs(zet - s(pl)) < 180) Or
                                        (s(pl) < zet And Math.Abs(s(pl) - zet) > 180)) Then
                                        wyraz = "tranzyt"
                                        figtra(lp) = figtra(lp) + Right(Str(pl), 2)
                                        zet = s(pl)
                                        l = pl
                                    End If
                                    If avtra(l, pl) = 14 And
                                        ((sA(pl) > zet And Math.Abs(zet - sA(pl)) < 180) Or
                                        (sA(pl) < zet And Math.Abs(sA(pl) - zet) > 180)) Then
                                        wyraz = "radix"
                                        figrad(lp) = figrad(lp) + Right(Str(pl), 2)
                                        zet = sA(pl)
                                        l = pl
                                    End If
                                Else                            'tranzyt na tranzytowym l-ciu
                                    If avtra(pl, l) = 14 And
                                        ((s(pl) > zet And Math.Abs(zet - s(pl)) < 180) Or
                                        (s(pl) < zet And Math.Abs(s(pl) - zet) > 180)) Then
                                        wyraz = "tranzyt"
                                        figtra(lp) = figtra(lp) + Right(Str(pl), 2)
                                        zet = s(pl)
                                        l = pl
                                    End If
                                    If avrad(l, pl) = 14 And
                                        ((sA(pl) > zet And Math.Abs(zet - sA(pl)) < 180) Or
                                        (sA(pl) < zet And Math.Abs(sA(pl) - zet) > 180)) Then
                                        wyraz = "radix"
                                        figrad(lp) = figrad(lp) + Right(Str(pl), 2)
                                        zet = sA(pl)
                                        l = pl
                                    End If
                                End If
                                ' Switching rodzaj straight after a hop means the next pl in the
                                ' same round is tested with the tables for the new front's kind.
                                If wyraz <> "" Then rodzaj = wyraz
                            Next pl
                            ' Exit For leaves krok below 9. The slot is handed back here, and the
                            ' tests after the loop then do nothing for this record.
                            If wyraz = "" Then
                                lp = lp - 1
                                Exit For
                            End If
                        Next krok
                        ' A chain is kept only if it ran all six rounds (krok = 9 after Next) and
                        ' its start zet0 lies ahead of the final front zet by the same forward
                        ' rule, so the chain comes round to its seed. For zet = 300 and zet0 = 40:
                        ' zet0 < zet and the gap 260 > 180, so the test passes.
                        If krok = 9 And wyraz <> "" And ((zet0 > zet And Math.Abs(zet - zet0) < 180) Or
                            (zet0 < zet And Math.Abs(zet0 - zet) > 180)) Then
                            ' The closing point l must link with code 14 to the point the chain
                            ' started from and with code 17 to the seed's other point. The table
                            ' for each link depends on whether l and that point are transit or
                            ' natal. For wyraz = tranzyt and wyraz0 = radix, the chain needs
                            ' avtra(l, l7) = 14 and av(l, l11) = 17.
                            If wyraz = "tranzyt" And wyraz0 = "tranzyt" And av(l, l11) = 14 And avtra(l, l7) = 17 Then
                                figpla(lp) = "klatka"
                            ElseIf wyraz = "tranzyt" And wyraz0 = "radix" And avtra(l, l7) = 14 And av(l, l11) = 17 Then
                                figpla(lp) = "klatka"
                            ElseIf wyraz = "radix" And wyraz0 = "tranzyt" And avtra(l11, l) = 14 And avrad(l7, l) = 17 Then
                                figpla(lp) = "klatka"
                            ElseIf wyraz = "radix" And wyraz0 = "radix" And avrad(l7, l) = 14 And avtra(l11, l) = 17 Then
                                figpla(lp) = "klatka"
                            Else
                                ' A blank name marks a failed closure; the test below then hands
                                ' the slot back.
                                figpla(lp) = ""
                            End If
                            If figpla(lp) = "klatka" Then
                                ' zap is indexed by lp, so it is grown when lp passes its current
                                ' bound.
                                If lp > UBound(zap) Then ReDim Preserve zap(lp)
                                zap(lp) = ""
                                ' Successive minimums: k1 is the last value taken, and each round
                                ' picks the smallest field above it, with 18 as the starting
                                ' ceiling. Fields "11", " 3" and " 7" give " 3 711". The sorted
                                ' form makes a cycle that was seeded from different records
                                ' produce equal strings, which the pass below relies on.
                                k1 = 0
                                For l20 As Short = 1 To CShort(Len(figrad(lp)) / 2)
                                    k2 = 18
                                    For l9 = 1 To CByte(Len(figrad(lp)) / 2)
                                        i = CByte(Mid(figrad(lp), 2 * l9 - 1, 2))
                                        If i < k2 And i > k1 Then k2 = i
                                    Next l9
                                    zap(lp) = zap(lp) + Right(Str(k2), 2)
                                    k1 = k2
                                Next l20
                                ' figrad is replaced before zap is reused, so the figtra sort
                                ' starts from an empty scratch string.
                                figrad(lp) = zap(lp)
                                zap(lp) = ""
                                k1 = 0
                                For l21 As Short = 1 To CShort(Len(figtra(lp)) / 2)
                                    k2 = 18
                                    For l9 = 1 To CByte(Len(figtra(lp)) / 2)
                                        i = CByte(Mid(figtra(lp), 2 * l9 - 1, 2))
                                        If i < k2 And i > k1 Then k2 = i
                                    Next l9
                                    zap(lp) = zap(lp) + Right(Str(k2), 2)
                                    k1 = k2
                                Next l21
                                figtra(lp) = zap(lp)
                            Else
                                ' The name did not match a closure case, so the reserved slot is
                                ' handed back.
                                lp = lp - 1
                            End If
                        ElseIf krok = 9 Then
                            ' All rounds ran but the start was not ahead of the final front, so
                            ' the slot is handed back.
                            lp = lp - 1
                        End If
                    Next l8
                    ' Blanks the later copy when two klatka entries from this call have equal
                    ' figrad and figtra. Entries at or below ls are not compared. A blanked l17 is
                    ' skipped, since its copies were already blanked by the earlier equal entry.
                    For l17 = ls + 1 To lp
                        For l18 = CByte(l17 + 1) To lp
                            If Not (figpla(l17) = "") Then
                                If figrad(l17) = figrad(l18) And figtra(l17) = figtra(l18) Then
                                    figpla(l18) = ""
                                End If
                            End If
                        Next l18
                    Next l17
                    ' Compaction: l18 tracks the last kept slot, starting from ls, and non-blank
                    ' entries are copied down in order. With ls = 4 and entries 5, 6 and 7 where 6
                    ' is blank, the old 7 moves to 6 and lp becomes 6.
                    l18 = ls
                    For l17 = ls + 1 To lp
                        If Not (figpla(l17) = "") Then
                            l18 = l18 + 1
                            figpla(l18) = figpla(l17)
                            figrad(l18) = figrad(l17)
                            figtra(l18) = figtra(l17)
                        End If
                    Next l17
                    ' lp now counts only kept entries; slots above it may keep old text until
                    ' later writes overwrite them.
                    lp = l18
                End If
            End If

                'twardy prostokąt
                If horoskop = "tranzyty" Or horoskop = "partner" Or lw = "k" And Right(horoskop, 3) = "Tra" Or
                    horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                    horoskop = "figuryTranzyt" And chkFigura_fig(23) Then
                    ' twardy prostokąt. First come triangles over trasp(15), trasp(13) and
                    ' trasp(7), with codes 13, 15 and 7 for the pairs (l11,l13), (l12,l13) and
                    ' (l11,l12). Then, in the same loops, come rectangles with two trasp(15) and
                    ' two trasp(13) records and both same-chart pairs coded 7.
                    If trasp(13) <> "" And trasp(15) <> "" Then
                        For l8 = 1 To CByte(Len(trasp(15)) / 4)
                            l11 = CByte(Mid(trasp(15), 4 * l8 - 3, 2))
                            l7 = CByte(Mid(trasp(15), 4 * l8 - 1, 2))
                            For l9 = 1 To CByte(Len(trasp(13)) / 4)
                                l12 = CByte(Mid(trasp(13), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(13), 4 * l9 - 1, 2))
                                ' trasp(7) is optional here: if it is empty, only the triangle
                                ' tests are skipped, and the rectangle loop below still runs.
                                If trasp(7) <> "" Then
                                    For l10 = 1 To CByte(Len(trasp(7)) / 4)
                                        l13 = CByte(Mid(trasp(7), 4 * l10 - 3, 2))
                                        l8a = CByte(Mid(trasp(7), 4 * l10 - 1, 2))
                                        If (l11 <> l12) And (l12 <> l13) And (l11 <> l13) And
                                            l7 = l6 And l6 = l8a And l7 = l8a And
                                            av(l11, l13) = 13 And av(l12, l13) = 15 And av(l11, l12) = 7 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2) + Right(Str(l13), 2)
                                            figrad(lp) = Right(Str(l7), 2)
                                        End If
                                        If (l7 <> l6) And (l6 <> l8a) And (l7 <> l8a) And
                                            l11 = l12 And l12 = l13 And l11 = l13 And
                                            avrad(l7, l8a) = 13 And avrad(l6, l8a) = 15 And avrad(l7, l6) = 7 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right(Str(l11), 2)
                                            figrad(lp) = Right(Str(l7), 2) + Right(Str(l6), 2) + Right(Str(l8a), 2)
                                        End If
                                    Next l10
                                End If
                                ' C comes after B in trasp(13), and D after A in trasp(15). The
                                ' rectangle needs A and B on one natal point and C and D on
                                ' another, A and C on one transit and B and D on another, with
                                ' both pairs coded 7. Only this one layout is tested.
                                For l10 = l9 + 1 To CByte(Len(trasp(13)) / 4)
                                    l13 = CByte(Mid(trasp(13), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(13), 4 * l10 - 1, 2))
                                    For l14 = l8 + 1 To CByte(Len(trasp(15)) / 4)
                                        l4 = CByte(Mid(trasp(15), 4 * l14 - 3, 2))
                                        l5 = CByte(Mid(trasp(15), 4 * l14 - 1, 2))
                                        If (l7 = l6) And (l8a = l5) And (l11 = l13) And (l12 = l4) And
                                            (l7 <> l8a) And (l11 <> l12) And
                                            av(l11, l12) = 7 And avrad(l7, l8a) = 7 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                            figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                        End If
                                    Next l14
                                Next l10
                            Next l9
                        Next l8
                    End If
                    ' Rectangles from two trasp(15) records (A, then D after it) and two trasp(7)
                    ' records (B, then C after it). A and C share a transit, B and D share a
                    ' transit, A and B share a natal point, and C and D share a natal point. Both
                    ' pairs are coded 13.
                    If trasp(15) <> "" And trasp(7) <> "" Then
                        For l8 = 1 To CByte(Len(trasp(15)) / 4)
                            l11 = CByte(Mid(trasp(15), 4 * l8 - 3, 2))
                            l7 = CByte(Mid(trasp(15), 4 * l8 - 1, 2))
                            For l9 = 1 To CByte(Len(trasp(7)) / 4)
                                l12 = CByte(Mid(trasp(7), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(7), 4 * l9 - 1, 2))
                                For l10 = l9 + 1 To CByte(Len(trasp(7)) / 4)
                                    l13 = CByte(Mid(trasp(7), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(7), 4 * l10 - 1, 2))
                                    For l14 = l8 + 1 To CByte(Len(trasp(15)) / 4)
                                        l4 = CByte(Mid(trasp(15), 4 * l14 - 3, 2))
                                        l5 = CByte(Mid(trasp(15), 4 * l14 - 1, 2))
                                        If (l11 = l13) And (l12 = l4) And (l11 <> l12) And
                                            (l7 = l6) And (l8a = l5) And
                                            av(l11, l12) = 13 And avrad(l7, l8a) = 13 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                            figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                        End If
                                    Next l14
                                Next l10
                            Next l9
                        Next l8
                    End If
                    ' The same rectangle test with trasp(13) in place of trasp(15), and both pairs
                    ' coded 15.
                    If trasp(13) <> "" And trasp(7) <> "" Then
                        For l8 = 1 To CByte(Len(trasp(13)) / 4)
                            l11 = CByte(Mid(trasp(13), 4 * l8 - 3, 2))
                            l7 = CByte(Mid(trasp(13), 4 * l8 - 1, 2))
                            For l9 = 1 To CByte(Len(trasp(7)) / 4)
                                l12 = CByte(Mid(trasp(7), 4 * l9 - 3, 2))
                                l6 = CByte(Mid(trasp(7), 4 * l9 - 1, 2))
                                For l10 = l9 + 1 To CByte(Len(trasp(7)) / 4)
                                    l13 = CByte(Mid(trasp(7), 4 * l10 - 3, 2))
                                    l8a = CByte(Mid(trasp(7), 4 * l10 - 1, 2))
                                    For l14 = l8 + 1 To CByte(Len(trasp(13)) / 4)
                                        l4 = CByte(Mid(trasp(13), 4 * l14 - 3, 2))
                                        l5 = CByte(Mid(trasp(13), 4 * l14 - 1, 2))
                                        If (l11 = l13) And (l12 = l4) And (l11 <> l12) And
                                            (l7 = l6) And (l8a = l5) And
                                            av(l11, l12) = 15 And avrad(l7, l8a) = 15 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right(Str(l11), 2) + Right(Str(l12), 2)
                                            figrad(lp) = Right(Str(l7), 2) + Right(Str(l8a), 2)
                                        End If
                                    Next l14
                                Next l10
                            Next l9
                        Next l8
                    End If
                End If
            ' Maps each name to a kind number in ltra, from 1 for stella to 24 for twardy
            ' prostokąt; pudło gives 19. The loop starts at 1, so entries from before this routine
            ' are labelled too. A name not in the list, such as a blank, leaves ltra unchanged.
            For l22 As Short = 1 To lp
                If figpla(l22) = "stella" Then
                    ltra(l22) = 1
                ElseIf figpla(l22) = "wachlarz" Then
                    ltra(l22) = 2
                ElseIf figpla(l22) = "wielki trygon" Then
                    ltra(l22) = 3
                ElseIf figpla(l22) = "wielki sekstyl" Then
                    ltra(l22) = 4
                ElseIf figpla(l22) = "trapez" Then
                    ltra(l22) = 5
                ElseIf figpla(l22) = "krzyż" Then
                    ltra(l22) = 6
                ElseIf figpla(l22) = "półkrzyż" Then
                    ltra(l22) = 7
                ElseIf figpla(l22) = "palec boży" Then
                    ltra(l22) = 8
                ElseIf figpla(l22) = "bumerang" Then
                    ltra(l22) = 9
                ElseIf figpla(l22) = "bisekstyl" Then
                    ltra(l22) = 10
                ElseIf figpla(l22) = "trójkąt syntetyczny" Then
                    ltra(l22) = 11
                ElseIf figpla(l22) = "latawiec" Then
                    ltra(l22) = 12
                ElseIf figpla(l22) = "mistyczny prostokąt" Then
                    ltra(l22) = 13
                ElseIf figpla(l22) = "trójkąt dynamiczny" Then
                    ltra(l22) = 14
                ElseIf figpla(l22) = "palec diabła" Then
                    ltra(l22) = 15
                ElseIf figpla(l22) = "trójkąt twórczy" Then
                    ltra(l22) = 16
                ElseIf figpla(l22) = "statek" Then
                    ltra(l22) = 17
                ElseIf figpla(l22) = "łódź" Then
                    ltra(l22) = 18
                ElseIf figpla(l22) = "pudło" Then
                    ltra(l22) = 19
                ElseIf figpla(l22) = "pętla" Then
                    ltra(l22) = 20
                ElseIf figpla(l22) = "wieniec" Then
                    ltra(l22) = 21
                ElseIf figpla(l22) = "zamek" Then
                    ltra(l22) = 22
                ElseIf figpla(l22) = "klatka" Then
                    ltra(l22) = 23
                ElseIf figpla(l22) = "twardy prostokąt" Then
                    ltra(l22) = 24
                End If
            Next l22
            'Kontrola podwójności
            For l17 = 1 To lp
                ' Each entry is scanned for a 2-character field that repeats within figrad or
                ' within figtra, comparing each field with those after it. figtra " 5 7 5" repeats
                ' " 5" at fields 1 and 3. The comparison is on text, so " 3" and "03" count as
                ' different.
                For l18 = 1 To CShort(Len(figrad(l17)) / 2)
                    For l19 = l18 + 1 To CShort(Len(figrad(l17)) / 2)
                        If Mid(figrad(l17), 2 * l18 - 1, 2) = Mid(figrad(l17), 2 * l19 - 1, 2) Then
                            ' A repeat shows an error box and calls koniec, and End then stops the
                            ' program at once, so nothing is drawn.
                            MsgBox("Błąd - podwójne figury radixowe" & vbCrLf &
                            "Zgłoś błąd Autorom")
                            koniec()
                            End
                        End If
                    Next l19
                Next l18
                For l18 = 1 To CShort(Len(figtra(l17)) / 2)
                    For l19 = l18 + 1 To CShort(Len(figtra(l17)) / 2)
                        If Mid(figtra(l17), 2 * l18 - 1, 2) = Mid(figtra(l17), 2 * l19 - 1, 2) Then
                            MsgBox("Błąd - podwójne figury tranzytowe" & vbCrLf &
                            "Zgłoś błąd Autorom")
                            koniec()
                            End
                        End If
                    Next l19
                Next l18
            Next l17
            ' In figuryTranzyt mode the lists are left for the caller. datybiezInfo runs, databiez
            ' is copied into the menu caption, and the routine returns before the headline and
            ' drawing.
            If horoskop = "figuryTranzyt" Then
                datybiezInfo()
                frmAstrolog.mnuInfo.Text = databiez
                Exit Sub
            End If
            ' lz is the last entry to draw. When detection is skipped, this line does not run and
            ' lz keeps its earlier value.
            lz = lp
            hSize(9)
            ' The column is 73 minus 80 times (orient And Not drukuj), so it moves away from 73
            ' whenever that expression is non-zero.
            hlocate(1, 73 - 80 * (orient And Not drukuj))
            ' Polish plural form chosen from the last digit of the count. 1 gives "figura"; a
            ' last digit of 2, 3 or 4 gives "figury", as with 22, but not 12 to 14; anything
            ' else, 0 and 5 included, gives "figur".
            If lz = 1 Then
                hprint(Str(lz) & " figura planetarna", graph)
            ElseIf (lz - 10 * Int(lz / 10) = 2 Or
                lz - 10 * Int(lz / 10) = 3 Or
                lz - 10 * Int(lz / 10) = 4) And
                Not (lz - 100 * Int(lz / 100) >= 12 And lz - 100 * Int(lz / 100) <= 14) Then
                hprint(Str(lz) & " figury planetarne", graph)
            Else
                hprint(Str(lz) & " figur planetarnych", graph)
            End If
            ' With more than 12 entries a range label is printed at a second position; exactly 12
            ' entries print no label.
            If lz > 12 Then
                hlocate(4, 77 - 80 * (orient And Not drukuj))
                hprint("figury 1 - 12", graph)
            End If
        End If
        ' Draws entries lu to lz through figkoltra. This loop also runs when detection was
        ' skipped, using lu and lz as they stood before the call. If lu is greater than lz,
        ' nothing is drawn.
        For l1 As Short = lu To lz
            figkoltra(l1, graph)
            ' gFlag is read after each call, so if it is 0 the loop ends right after the entry
            ' just drawn; with gFlag already 0, only entry lu is drawn.
            If gFlag = 0 Then Exit Sub
        Next l1
    End Sub

End Module
