' Sets up, computes and shows one chart from a batch of chart entries. The outer branch picks a
' set from zestaw, or, when zestaw is 6, from the first letter (A to E) of wyrazZest(lupKopia).
' zest(lupKopia) then picks the chart within that set. Each case fills the shared module variables
' (horoskop, lw, aw, bw, date ranges, body flags pewu, chart arrays s1/s2/xx1/xx2), loads data
' through daneRadixowe, daneTranzytowe or danePartnerskie, and runs calculation calls such as
' czasgw, domy, pozycje, zapTyp and aspekty, drawing through godzplan where needed. After the
' case, lupKopia moves on by one and the form for that set is shown or refreshed, so repeated
' calls walk the batch one entry at a time.
Imports ASTROLOG_5._0.Deklar

Partial Module Proced
    ''' <summary>
    ''' The chart is chosen entirely from module state (zestaw, zest, wyrazZest, lupKopia), so that
    ''' state must be set before the call. graph is only passed on to the drawing calls godzplan,
    ''' Gouchon and kontakt.
    ''' </summary>
    Public Sub wybierzHoroskop(ByVal graph As Graphics)
        Dim linaspel As Byte
        Dim p As Short
        ' linasp is saved because the profection branches set it to 0 for their chart; the last
        ' line restores it for those two charts only. The copy is a Byte, so the saved value has
        ' to lie in 0 to 255.
        linaspel = linasp
        blokspis = True
        ' And binds tighter than Or, so this reads zestaw = 1 Or (zestaw = 6 And first letter
        ' "A"). For example, zestaw = 6 with an entry starting "B" fails here and falls to the
        ' next branch, while zestaw = 1 matches whatever the entry holds.
        If zestaw = 1 Or zestaw = 6 And Left(wyrazZest(lupKopia), 1) = "A" Then
            wczytajMenu(0)
            okresowe = "t" : lupa = False
            daneRadixowe()
            rw = 2 : kw = 4 : grafik = True
            ' All 4 × 154 gf values are zeroed before a periodic chart is built, so nothing from
            ' the previous batch entry carries over.
            For b As Integer = 0 To 3
                For c As Integer = 0 To 153
                    gf(b, c) = 0
                Next
            Next
            partra = ""
            ' All 18 body flags are cleared first; each case then switches on only its own bodies,
            ' either by copying from pewuG or by setting pewu(pew).
            For p = 1 To 18
                pewu(p) = False
            Next
            wysTra = False : easp = 0 : helio = False : jas = 0 : bw = "1" : czas = 0
            tabele = 1 : cww = "n" : rw = 2 : kw = 4 : aspefem = False : linieAspPla = False
            ' Entries 0 to 2 are "tranzOkres" periods, entries 3 to 7 are progression or direction
            ' periods, and entries 8 and above are "tranzOkresDyr".
            If zest(lupKopia) < 3 Then
                horoskop = "tranzOkres"
                lw = "t" : ctr = 3 : easp = 1
                daneTranzytowe()
                ' The period starts on 1 January of year y in both the ytd/mtd/dtd and the
                ' yp/mp/dp fields, and mk/dk end it on 31 December unless a case below narrows it.
                ytd = y : mtd = 1 : dtd = 1
                yp = y : mp = 1 : dp = 1
                mk = 12 : dk = 31
                If zest(lupKopia) = 0 Then
                    ' Entry 0 runs for twelve years, y to y + 11 inclusive, with the flags of
                    ' bodies 7 to 12 copied from pewuG.
                    For p = 7 To 12
                        pewu(p) = pewuG(p)
                    Next
                    pw = 5 : yk = y + 11 : tw = 4 : cykl = 3 : g4 = zestpla : spl = sA(zestpla)
                ElseIf zest(lupKopia) = 1 Then
                    ' Entry 1 covers year y alone, for bodies 1 and 3 to 6 as flagged in pewuG.
                    For p = 3 To 6
                        pewu(p) = pewuG(p)
                    Next
                    pewu(1) = pewuG(1)
                    pw = 4 : yk = y : tw = 3 : cykl = 4 : g4 = zestpla : spl = sA(zestpla)
                ElseIf zest(lupKopia) = 2 Then
                    ' Entry 2 follows the single body zestpla through year y, with easp reset to
                    ' 0.
                    aw = "3" : yk = y : easp = 0
                    pw = 1 : pew = zestpla
                    pewu(pew) = True
                    ' For bodies below 7, the range shrinks to the current month m. The start,
                    ' transit-start and end months are all m, and the end day dk is whatever
                    ' verdat leaves in wd.
                    If pew < 7 Then
                        mtd = m : mp = m : mk = m
                        verdat()
                        dk = wd
                        tw = 3 : cykl = 5
                    Else
                        cykl = 4 : tw = 4
                    End If
                End If
            Else
                If zest(lupKopia) < 8 Then
                    ' Entries 3 to 5 use lw "o" and ew "t"; entries 6 and 7 use lw "j" and ew "n".
                    If zest(lupKopia) < 6 Then
                        lw = "o" : ew = "t"
                    Else
                        lw = "j" : ew = "n"
                    End If
                    ctr = 1 : easp = 0 : helio = False : czas = 0 : jas = 0
                    daneTranzytowe()
                    ytd = y : mtd = 1 : dtd = 1
                    yp = y : mp = 1 : dp = 1
                    mk = 12 : dk = 31
                    ' The progression start keeps year y and day d but month 1, with the hour,
                    ' minute and second parts at 0.
                    ypro = y : mpro = 1 : dpro = d : gpro = 0 : fpro = 0 : skdpro = 0
                    If zest(lupKopia) = 3 Then
                        horoskop = "progrOkresSek"
                        aw = "2" : yk = y + 11 : tw = 4 : cykl = 3 : pew = zestpla
                    ElseIf zest(lupKopia) = 4 Then
                        horoskop = "progrOkresTer"
                        aw = "3" : yk = y : tw = 3 : cykl = 4 : pew = zestpla1
                    ElseIf zest(lupKopia) = 5 Then
                        horoskop = "progrOkresTer"
                        aw = "3" : yk = y + 11 : tw = 4 : cykl = 3 : pew = zestpla2
                    ElseIf zest(lupKopia) = 6 Then
                        horoskop = "dyrekOkresPry"
                        aw = "1" : yk = y + 11 : tw = 4 : cykl = 3 : pew = zestpla
                    ElseIf zest(lupKopia) = 7 Then
                        horoskop = "dyrekOkresSol"
                        aw = "2" : yk = y + 11 : tw = 4 : cykl = 3 : pew = zestpla
                    End If
                    ' Only the one body pew is shown. Entries 4 and 5 take it from zestpla1 and
                    ' zestpla2, the others from zestpla.
                    pw = 1 : pewu(pew) = True
                Else
                    ' No new transit data is loaded here, so the dates already held in y, m and d
                    ' stay in force. Entry 8 follows zestpla1 with tw 3 and cykl 5; entry 9
                    ' follows zestpla2 with tw 4 and cykl 4.
                    lw = "j" : horoskop = "tranzOkresDyr"
                    pw = 1 : ctr = 3
                    If zest(lupKopia) = 8 Then
                        tw = 3 : cykl = 5 : pew = zestpla1
                    ElseIf zest(lupKopia) = 9 Then
                        tw = 4 : cykl = 4 : pew = zestpla2
                    End If
                    pewu(pew) = True
                End If
            End If
        ElseIf zestaw = 2 Or zestaw = 6 And Left(wyrazZest(lupKopia), 1) = "B" Then
            wczytajMenu(0)
            ' Set B sets kw = 1 and kopiuj; unlike set A, it does not clear gf.
            okresowe = "t" : lupa = False : cww = "n" : pkw = 1 : kw = 1 : kopiuj = True
            daneRadixowe()
            For p = 1 To 18
                pewu(p) = False
            Next
            If zest(lupKopia) < 2 Then
                horoskop = "tranzOkres"
                ctr = 3 : lw = "t" : rw = 2
                daneTranzytowe()
                ' Both transit entries cover the single year y, since yp and yk are both y.
                yp = y : dp = 1 : yk = y
                If zest(lupKopia) = 0 Then
                    ' Entry 0 runs from January to December, and pw counts the flags copied: 6,
                    ' for bodies 7 to 12.
                    m = 1 : mp = 1 : mk = 12 : dk = 31
                    cykl = 4 : pw = 0
                    For p = 7 To 12
                        pewu(p) = pewuG(p)
                        pw = pw + 1
                    Next
                ElseIf zest(lupKopia) = 1 Then
                    ' Entry 1 covers month m only, ending on the day wd that verdat leaves.
                    ' pewu(2) is cleared after the copy, so body 2 stays off even if pewuG(2) is
                    ' set.
                    mp = m : mk = mp : verdat() : dk = wd
                    cykl = 5 : pw = 0
                    For p = 1 To 6
                        pewu(p) = pewuG(p)
                        pw = pw + 1
                    Next
                    pewu(2) = False
                End If
            ElseIf zest(lupKopia) = 2 Then
                lw = "t" : horoskop = "aspektyGraficzne"
                ctr = 3 : bw = "1"
                daneTranzytowe()
                m = 1 : pw = 0
                For p = 7 To 12
                    pewu(p) = pewuG(p) : pw = pw + 1
                Next
            ElseIf zest(lupKopia) = 3 Or zest(lupKopia) = 4 Or zest(lupKopia) = 5 Then
                lw = "o"
                If zest(lupKopia) = 3 Then
                    aw = "2" : bw = "3" : horoskop = "progrOkresSek"
                ElseIf zest(lupKopia) = 4 Then
                    aw = "3" : bw = "1" : horoskop = "progrOkresTer"
                Else
                    aw = "2" : bw = "3" : horoskop = "aspektyGraficzne"
                End If
                ' A true comparison is -1 when used as a number, so aw = "3" gives rw = 2 and any
                ' other aw gives 3.
                rw = 3 + (aw = "3")
                cykl = 4
                daneTranzytowe()
                ypro = y : mpro = 1 : dpro = d : gpro = 0 : fpro = 0 : skdpro = 0
                pw = 0
                ' The bound is 8 + 4 = 12 when aw is "3" (entry 4) and 8 otherwise, so entries 3
                ' and 5 copy flags 1 to 8.
                For p = 1 To 8 - 4 * (aw = "3")
                    pewu(p) = pewuG(p) : pw = pw + 1
                Next
                ' With aw = "2" (entries 3 and 5) the end year is y + 2, a three-year range; with
                ' aw = "3" it is y.
                yp = y : yk = y - 2 * (aw = "2") : mk = 12 : dk = 31
                gk = 0 : fk = 0 : skdk = 0
            Else
                ' Entries 6 and above are directions; any value other than 6 to 9 falls to
                ' "tranzOkresDyr" with aw "1".
                lw = "j"
                If zest(lupKopia) = 6 Then
                    aw = "1" : iws = 1 : horoskop = "dyrekOkrePry"
                ElseIf zest(lupKopia) = 7 Then
                    aw = "2" : horoskop = "dyrekOkresSol"
                ElseIf zest(lupKopia) = 8 Then
                    aw = "1" : iws = 1 : bw = "3" : horoskop = "aspektyGraficzne"
                ElseIf zest(lupKopia) = 9 Then
                    aw = "2" : bw = "3" : horoskop = "aspektyGraficzne"
                Else
                    aw = "1"
                    iws = 1
                    horoskop = "tranzOkresDyr"
                End If
                ' rw is 2 for entries above 9 and 3 otherwise; cykl is 5 for entry 11 only and 4
                ' otherwise, using the same -1 value for true.
                rw = 3 + (zest(lupKopia) > 9)
                cykl = 4 - (zest(lupKopia) = 11)
                daneTranzytowe()
                ypro = y
                ' Entries 11 and above keep the loaded month m, so their range starts in the
                ' current month; the others start in January.
                If zest(lupKopia) < 11 Then
                    m = 1
                End If
                mp = m : mpro = m : dpro = 1 : gpro = 0 : fpro = 0 : skdpro = 0
                pw = 0
                ' Entry 10 loops over 7 to 12 (1 + 6 to 12), entry 11 over 1 to 6 (1 to 12 − 6),
                ' and every other entry over 1 to 12. Body 2 is always left off and is not counted
                ' in pw.
                For p = 1 - 6 * (zest(lupKopia) = 10) To 12 + 6 * (zest(lupKopia) = 11)
                    If p = 2 Then
                        pewu(2) = False
                    Else
                        pewu(p) = pewuG(p) : pw = pw + 1
                    End If
                Next
                ' Entries above 9 end in year y, the others in y + 2. Entry 10 also ends in month
                ' m on day wd, as left by verdat.
                yk = y + 2 + 2 * (zest(lupKopia) > 9)
                If zest(lupKopia) = 10 Then
                    verdat() : mk = m : dk = wd
                Else
                    mk = 12 : dk = 31
                End If
                gk = 0 : fk = 0 : skdk = 0
            End If
        ElseIf zestaw = 3 Or zestaw = 6 And Left(wyrazZest(lupKopia), 1) = "C" Then
            wczytajMenu(0)
            ' Set C draws single charts (typ 1), with lupa on.
            typ = 1 : lupa = True
            If zest(lupKopia) = 0 Then
                ' The radix copies person A's 12 cusps, 20 positions and kaA values into the
                ' first-chart arrays before aspekty and drawing.
                daneRadixowe() : lw = "r" : horoskop = "radix"
                For p = 1 To 12
                    xx1(p) = xA(p)
                Next
                For p = 1 To 20
                    s1(p) = sA(p) : kka1(p) = kaA(p)
                Next
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 1 Then
                lw = "r" : horoskop = "horefemer"
                ' The transit moment is loaded first, so czasgw, domy and pozycje compute a chart
                ' for that moment.
                daneTranzytowe()
                czasgw()
                domy("")
                pozycje("")
                zapTyp()
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 2 Or zest(lupKopia) = 3 Then
                ' Both returns take the year from yzest. The lunar one also takes month mzest from
                ' day 1, and y is set before solar("") runs.
                If zest(lupKopia) = 2 Then
                    lw = "s" : horoskop = "solariusz" : y = yzest : ysol = y
                ElseIf zest(lupKopia) = 3 Then
                    lw = "l" : horoskop = "lunariusz" : y = yzest : m = mzest : d = 1
                End If
                solar("")
                datybiez()
                czasgw() : domy("") : pozycje("") : zapTyp() : aspekty() : odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 4 Then
                lupa = True : lw = "t" : aw = "4"
                ' bw gets zestpla as text, and kszu and lszu are both zestpla, before konplan runs
                ' for the first of month mzest at 0:00.
                bewu = zestpla.ToString
                bw = bewu
                horoskop = "planetariusz"
                y = yzest : m = mzest : d = 1 : g = 0 : f = 0 : skd = 0 : sc = 0
                kszu = zestpla : lszu = zestpla : ld = 1
                ekon = 1 : ebad = 1
                nr = 0
                konplan("konplabis")
                czasgw() : domy("") : pozycje("")
                zapTyp()
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
                datybiez()
                ' osoba2 is read after datybiez, so it holds the databiez value that this call
                ' produced.
                osoba2 = databiez : osoba3 = mt
            ElseIf zest(lupKopia) = 5 Or zest(lupKopia) = 6 Or zest(lupKopia) = 7 Then
                lw = "o"
                If zest(lupKopia) = 5 Then
                    aw = "1" : horoskop = "progrPryGou"
                ElseIf zest(lupKopia) = 6 Then
                    aw = "2" : horoskop = "progrSek"
                Else
                    aw = "3" : horoskop = "prorTer"
                End If
                daneTranzytowe()
                ' The loaded moment is saved into the *pro fields before g and f are shifted by
                ' sc.
                ypro = y : mpro = m : dpro = d : gpro = g : fpro = f
                skdpro = skd : scpro = sc
                ' A whole sc is taken off the hours; a fractional sc is taken off the minutes
                ' instead. For example, sc = 5.5 takes 330 from f, and badf runs after that.
                If sc = Int(sc) Then
                    g = g - sc
                Else
                    f = f - 60 * sc
                    badf()
                End If
                badg() : badd() : sc = 0
                ' Degrees plus minutes over 60, negated for "W"; for example, 21 and 30 with "W"
                ' gives -21.5. The latitude bm is negated the same way for "S".
                lm = l1mA + l2mA / 60
                If dgA = "W" Then lm = -lm
                bm = b1mA + b2mA / 60
                If sgA = "S" Then bm = -bm
                ' Only entry 5 is drawn through Gouchon, with eps set from erad scaled by q;
                ' entries 6 and 7 run progresje and then recompute houses and positions.
                If horoskop = "progrPryGou" Then
                    czasgw()
                    odkryj = "zestaw"
                    eps = erad * q
                    Gouchon(graph)
                Else
                    progresje()
                    czasgw() : domy("") : pozycje("")
                End If
                zapTyp() : aspekty()
            ElseIf zest(lupKopia) = 8 Or zest(lupKopia) = 9 Then
                lw = "j"
                If zest(lupKopia) = 8 Then
                    aw = "1" : horoskop = "dyrekPry"
                Else
                    aw = "2" : horoskop = "dyrekSol"
                End If
                daneTranzytowe()
                ' The loaded moment is kept in the *pro fields while g, f, skd and sc are cleared
                ' before progresje runs.
                ypro = y : mpro = m : dpro = d : gpro = g : fpro = f : spro = skd
                scpro = sc
                g = 0 : f = 0 : skd = 0 : sc = 0
                progresje()
                zapTyp()
                aspekty()
            ElseIf zest(lupKopia) = 10 Then
                daneRadixowe() : lw = "t" : aw = "4"
                bewu = zestpla.ToString
                bw = bewu
                horoskop = "persona"
                kszu = 1 : lszu = zestpla : ld = 1
                ekon = 1 : ebad = 1 : nr = 0
                konplan("konplabis")
                czasgw() : domy("") : pozycje("")
                zapTyp()
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 11 Then
                daneRadixowe() : lw = "w"
                horoskop = "węzły księżycowe"
                czasgw() : domy("") : pozycje("")
                aspekty()
                zapTyp()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 12 Then
                lw = Nothing
                horoskop = "profekcja"
                daneRadixowe()
                ' The profection of the set's year, as the solar profection below takes it.
                ysol = yzest
                profekcja()
                For p = 1 To 19
                    s(p) = sA(p)
                Next
                ' This brings s(1) − s(13) into 0 to 360. For example, 100 − 350 = -250, Int(-250
                ' / 360) = -1, and -250 + 360 = 110.
                s(0) = s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360)
                ' When that difference lies strictly between 0 and 180 and dn is 45, s(1) is added
                ' and s(2) subtracted; otherwise the two swap roles. The result goes into both
                ' s(0) and s(20).
                If s(0) > 0 And s(0) < 180 And dn = 45 Then
                    s(0) = s(13) + s(1) - s(2)
                Else
                    s(0) = s(13) + s(2) - s(1)
                End If
                s(0) = s(0) - 360 * Int(s(0) / 360)
                s(20) = s(0)
                ' The first cusp drops to the start of its 30° span, and each next cusp follows
                ' 30° on. For example, xA(1) = 47.3 gives 30, 60, …, and cusp 12 reaches 360,
                ' which wraps to 0.
                x(1) = 30 * Int(xA(1) / 30)
                For i As Byte = 2 To 12
                    x(i) = x(1) + 30 * (i - 1)
                    x(i) = x(i) - 360 * Int(x(i) / 360)
                Next
                zapTyp() : odkryj = "zestaw" : godzplan(graph)
                ' Set to 0 for this chart only; the saved value goes back at the end of the call.
                linasp = 0
            ElseIf zest(lupKopia) = 13 Then
                daneRadixowe()
                lw = ""
                horoskop = "mundoskop"
                lc = lcrad
                For p = 1 To 12
                    ' Cusps are fixed at 0, 30, …, 330, regardless of the chart's own houses.
                    xx1(p) = 30 * (p - 1)
                Next
                For p = 1 To 17
                    ' Skips body 6 when wysCer is False, 12 when wysEri is False and 17 when
                    ' wysChi is False. It always skips 13, 14 and 16, and skips 6, 11, 12 and 17
                    ' when y is below -1 or at least 2500.
                    If Not (wysCer = False And p = 6 Or wysEri = False And p = 12 Or
                    p = 13 Or p = 14 Or p = 16 Or p > 18 Or wysChi = False And p = 17 Or
                    (p = 6 Or p = 11 Or p = 12 Or p = 17) And (y < -1 Or y >= 2500)) Then
                        s1(p) = sAmund(p) : w1(p) = s1(p) : x1 = s1(p)
                        ' da is the 1-based 30° span of the position; for example, 95° gives
                        ' Int(3.17) + 1 = 4.
                        da(p) = Int(x1 / 30) + 1
                    End If
                Next
                ' Entries 13 and 14 get the fixed values 0 and 270, and entry 18 lies opposite 15.
                ' For example, s1(15) = 250 gives 430, which wraps to 70.
                s1(13) = 0
                s1(14) = 270
                s1(18) = s1(15) + 180
                s1(18) = s1(18) - 360 * Int(s1(18) / 360)
            End If
        ElseIf zestaw = 4 Or zestaw = 6 And Left(wyrazZest(lupKopia), 1) = "D" Then
            wczytajMenu(0) : lupa = True
            If zest(lupKopia) = 0 Then
                ' Same radix set-up as in set C, with typ 1.
                daneRadixowe() : typ = 1 : lw = "r" : horoskop = "radix"
                For p = 1 To 12
                    xx1(p) = xA(p)
                Next
                For p = 1 To 20
                    s1(p) = sA(p) : kka1(p) = kaA(p)
                Next
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 1 Then
                ' Sets from typ 2 onward pair two charts.
                typ = 2 : lw = "t" : horoskop = "tranzyty"
                daneTranzytowe()
                datybiez()
                czasgw() : domy("") : pozycje("")
                zapTyp() : aspekty()
            ElseIf zest(lupKopia) = 2 Or zest(lupKopia) = 3 Then
                typ = 2
                If zest(lupKopia) = 2 Then
                    lw = "s" : horoskop = "solariusz" : y = yzest : ysol = y
                ElseIf zest(lupKopia) = 3 Then
                    lw = "l" : horoskop = "lunariusz" : y = yzest : m = mzest : d = 1
                End If
                solar("")
                datybiez()
                czasgw()
                domy("") : pozycje("") : zapTyp() : aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 4 Then
                lw = "t" : aw = "4" : typ = 2
                bewu = zestpla.ToString
                bw = bewu
                horoskop = "planetariusz"
                ' Unlike the set C planetariusz, the month here comes from mpro, not mzest.
                y = yzest : m = mpro : d = 1 : g = 0 : f = 0 : skd = 0 : sc = 0
                kszu = zestpla : lszu = zestpla : ld = 1
                ekon = 1 : ebad = 1
                nr = 0
                konplan("konplabis")
                czasgw()
                domy("") : pozycje("") : zapTyp() : aspekty()
                datybiez()
                osoba2 = databiez : osoba3 = osoba3zest
                odkryj = "zestaw" : godzplan(graph)
            ElseIf zest(lupKopia) = 5 Or zest(lupKopia) = 6 Or zest(lupKopia) = 7 Then
                lw = "o" : typ = 2
                If zest(lupKopia) = 5 Then
                    aw = "1" : horoskop = "progrPryGou"
                ElseIf zest(lupKopia) = 6 Then
                    aw = "2" : horoskop = "progrSek"
                Else
                    aw = "3" : horoskop = "prorTer"
                End If
                daneTranzytowe()
                ypro = y : mpro = m : dpro = d : gpro = g : fpro = f
                spro = skd : scpro = sc
                ' Same split of sc into hours or minutes as in set C.
                If sc = Int(sc) Then
                    g = g - sc
                Else
                    f = f - 60 * sc
                    badf()
                End If
                badg()
                badd()
                sc = 0
                lm = l1mA + l2mA / 60
                If dgA = "W" Then lm = -lm
                bm = b1mA + b2mA / 60
                If sgA = "S" Then bm = -bm

                If horoskop = "progrPryGou" Then
                    czasgw()
                    odkryj = "zestaw"
                    eps = erad * q
                    Gouchon(graph)
                Else
                    progresje() : czasgw()
                    domy("") : pozycje("")
                End If
                zapTyp() : aspekty()
            ElseIf zest(lupKopia) = 8 Or zest(lupKopia) = 9 Then
                lw = "j" : typ = 2
                If zest(lupKopia) = 8 Then
                    aw = "1" : horoskop = "dyrekPry"
                Else
                    aw = "2" : horoskop = "dyrekSol"
                End If
                daneTranzytowe()
                ypro = y : mpro = m : dpro = d : gpro = g : fpro = f : spro = skd
                scpro = sc
                g = 0 : f = 0 : skd = 0 : sc = 0
                progresje()
                zapTyp()
                aspekty()
            ElseIf zest(lupKopia) = 10 Then
                ' Person A's radix goes into the second-chart arrays; arabskie runs between domy
                ' and pozycje.
                lw = ""
                typ = 2
                horoskop = "planetoidy"
                daneRadixowe()
                For p = 1 To 12
                    xx2(p) = xA(p)
                Next
                For p = 1 To 20
                    s2(p) = sA(p) : kka2(p) = kaA(p)
                Next
                czasgw()
                domy("") : arabskie() : pozycje("")
                zapTyp() : aspekty()
            ElseIf zest(lupKopia) = 11 Then
                typ = 2 : lw = ""
                horoskop = "planetoidyTran"
                ' The radix goes into the second-chart arrays before daneTranzytowe loads the
                ' transit moment, which the calculation calls then use.
                daneRadixowe()
                For p = 1 To 12
                    xx2(p) = xA(p)
                Next
                For p = 1 To 20
                    s2(p) = sA(p) : kka2(p) = kaA(p)
                Next
                daneTranzytowe()
                datybiez()
                czasgw()
                domy("") : pozycje("")
                zapTyp() : aspekty()
            ElseIf zest(lupKopia) = 12 Then
                lw = ""
                horoskop = "antiscia"
                typ = 2
                daneRadixowe()
                ' Both charts get A's cusps; the first chart's positions are then mirrored.
                For p = 1 To 12
                    xx1(p) = xA(p)
                    xx2(p) = xA(p)
                Next
                odkryj = "zestaw"
                godzplan(graph)
                ' Each position is reflected as 180 − position, wrapped into 0 to 360. For
                ' example, 100 gives 80 and 200 gives -20, which becomes 340. Index 0 is included
                ' and copied to 20.
                For p = 0 To 18
                    s2(p) = sA(p)
                    s1(p) = 180 - sA(p)
                    s1(p) = s1(p) - 360 * Int(s1(p) / 360)
                Next
                s1(20) = s1(0)
                s2(20) = s2(0)
                aspekty()
            ElseIf zest(lupKopia) = 13 Then
                lw = Nothing : typ = 2
                horoskop = "profeksol"
                ' solar runs for year yzest; then the moment saved in the *pro fields is put back
                ' into y, m, d, g, f, skd and sc before the positions are recomputed.
                ysol = yzest
                y = ysol
                solar("")
                y = ypro : m = mpro : d = dpro : g = gpro : f = fpro : skd = spro
                sc = scpro
                datybiez() : czasgw() : ObliczAscendent() : pozycje("")
                ' The same 30° whole-span cusps as the set C profection, built from xA(1).
                x(1) = 30 * Int(xA(1) / 30)
                For i As Byte = 2 To 12
                    x(i) = x(1) + 30 * (i - 1)
                    x(i) = x(i) - 360 * Int(x(i) / 360)
                Next
                odkryj = "zestaw"
                godzplan(graph)
                ' Unlike set C, profekcja runs after drawing here; linasp is zeroed and restored
                ' at the end.
                profekcja() : zapTyp() : linasp = 0
            ElseIf zest(lupKopia) = 14 Then
                lw = ""
                typ = 2
                horoskop = "tmundoskop"
                daneTranzytowe()
                czasgw()
                pozycje("")
                ' Chart 1 uses fixed 30° cusps for the transit positions.
                For p = 1 To 12
                    x(p) = 30 * (p - 1) : xx1(p) = x(p)
                Next
                For p = 1 To 17
                    If Not (wysCer = False And p = 6 Or wysEri = False And p = 12 Or
                   p = 13 Or p = 14 Or p = 16 Or wysChi = False And p = 17 Or
                   (p = 6 Or p = 11 Or p = 12 Or p = 17) And (y < -1 Or y >= 2500)) Then
                        ' Only bodies 1, 2 and 15 get ygrek and rek recomputed here from latitude
                        ' va, longitude s and eps.
                        If p < 3 Or p = 15 Then
                            ygrek(p) = Math.Sin(va(p) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(p) * q) * Math.Sin(s(p) * q)
                            ' atan(y / √(1 − y²)) is the arcsine of y, returned in degrees after
                            ' dividing by q.
                            ygrek(p) = Math.Atan(ygrek(p) / Math.Sqrt(1 - ygrek(p) * ygrek(p))) / q
                            x1 = Math.Cos(eps) * Math.Cos(va(p) * q) * Math.Sin(s(p) * q) -
                            Math.Sin(eps) * Math.Sin(va(p) * q)
                            y1 = Math.Cos(va(p) * q) * Math.Cos(s(p) * q)
                            rek(p) = Math.Atan(x1 / y1)
                            ' A false comparison is 0 and a true one is -1. y1 < 0 therefore adds
                            ' pi, and x1 < 0 with y1 > 0 adds pi2, giving the angle the quadrant
                            ' of (x1, y1).
                            rek(p) = rek(p) - pi * (y1 < 0)
                            rek(p) = rek(p) - pi2 * (x1 < 0 And y1 > 0)
                            rek(p) = rek(p) / q
                        End If
                        ' obliczZD leaves its result in ZD, which becomes this body's first-chart
                        ' position and sets its span number da.
                        obliczZD(p)
                        s1(p) = ZD : w1(p) = s1(p) : x1 = s1(p) : da(p) = Int(x1 / 30) + 1
                    End If
                Next
                s1(13) = 0
                s1(14) = 270
                s1(18) = s1(15) + 180
                s1(18) = s1(18) - 360 * Int(s1(18) / 360)
                ' A second pass with the same skip rules puts sAmund positions into chart 2, which
                ' also gets the fixed 30° cusps.
                For p = 1 To 17
                    If Not (wysCer = False And p = 6 Or wysEri = False And p = 12 Or
                   p = 13 Or p = 14 Or p = 16 Or wysChi = False And p = 17 Or
                   (p = 6 Or p = 11 Or p = 12 Or p = 17) And (y < -1 Or y >= 2500)) Then
                        x1 = sAmund(p) : da(p) = Int(x1 / 30) + 1
                        s2(p) = sAmund(p) : w2(p) = s2(p)
                    End If
                Next
                For p = 1 To 12
                    x(p) = 30 * (p - 1) : xx2(p) = x(p)
                Next
                s2(13) = 0 : s2(14) = 270 : s2(18) = s2(15) + 180
                s2(18) = s2(18) - 360 * Int(s2(18) / 360)
            End If
        ElseIf zestaw = 5 Or zestaw = 6 And Left(wyrazZest(lupKopia), 1) = "E" Then
            wczytajMenu(0) : lupa = True
            If zest(lupKopia) = 0 Then
                daneRadixowe() : typ = 1 : lw = "r" : horoskop = "radix"
                For p = 1 To 12
                    xx1(p) = xA(p)
                Next
                For p = 1 To 20
                    s1(p) = sA(p) : kka1(p) = kaA(p)
                Next
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 1 Then
                ' Partner B's radix is drawn alone in the first-chart arrays.
                danePartnerskie() : typ = 1 : lw = "r" : horoskop = "radix"
                For p = 1 To 12
                    xx1(p) = xB(p)
                Next
                For p = 1 To 20
                    s1(p) = sB(p) : kka1(p) = kaB(p)
                Next
                aspekty()
                odkryj = "zestaw"
                godzplan(graph)
            ElseIf zest(lupKopia) = 2 Then
                ' Entry 2 puts B in chart 1 and A in chart 2; entry 3 swaps them.
                daneRadixowe() : danePartnerskie()
                typ = 2 : lw = "p" : horoskop = "partner"
                For p = 1 To 12
                    xx1(p) = xB(p) : xx2(p) = xA(p)
                Next
                For p = 1 To 20
                    s1(p) = sB(p) : kka1(p) = kaB(p) : s2(p) = sA(p) : kka2(p) = kaA(p)
                Next
                aspekty()
            ElseIf zest(lupKopia) = 3 Then
                daneRadixowe() : danePartnerskie()
                typ = 2 : lw = "p" : horoskop = "partner"
                For p = 1 To 12
                    xx1(p) = xA(p) : xx2(p) = xB(p)
                Next
                For p = 1 To 20
                    s1(p) = sA(p) : kka1(p) = kaA(p) : s2(p) = sB(p) : kka2(p) = kaB(p)
                Next
                aspekty()
            ElseIf zest(lupKopia) = 4 Or zest(lupKopia) = 5 Or zest(lupKopia) = 6 Then
                daneRadixowe()
                danePartnerskie()
                ' bw gives the variant number: entries 4, 5 and 6 give "1", "2" and "3".
                daneTranzytowe() : typ = 1 : lw = "k" : bw = (zest(lupKopia) - 3).ToString
                If zest(lupKopia) = 4 Then
                    horoskop = "kontaktKrot"
                ElseIf zest(lupKopia) = 5 Then
                    horoskop = "kontaktStar"
                ElseIf zest(lupKopia) = 6 Then
                    horoskop = "kontaktMlod"
                End If
                kontakt(graph)
                zapTyp()
                aspekty()
            ElseIf zest(lupKopia) = 7 Or zest(lupKopia) = 8 Or zest(lupKopia) = 9 Then
                daneRadixowe()
                danePartnerskie()
                ' Entries 7, 8 and 9 map to "1", "2" and "3" in the same way.
                daneTranzytowe() : typ = 1 : lw = "k" : bw = (zest(lupKopia) - 6).ToString
                If zest(lupKopia) = 7 Then
                    horoskop = "kontaktKrotTra"
                ElseIf zest(lupKopia) = 8 Then
                    horoskop = "kontaktStarTra"
                ElseIf zest(lupKopia) = 9 Then
                    horoskop = "kontaktMlodTra"
                End If
                kontakt(graph)
                ' After kontakt, the transit data is loaded again and positions are recomputed,
                ' and wh is set to 3 just before aspekty.
                daneTranzytowe()
                datybiez()
                czasgw()
                domy("")
                pozycje("")
                zapTyp()
                wh = 3
                aspekty()
            ElseIf zest(lupKopia) = 10 Or zest(lupKopia) = 11 Then
                daneRadixowe()
                danePartnerskie()
                daneTranzytowe()
                datybiez()
                czasgw()
                domy("")
                pozycje("")
                ' The current transit cusps, positions and ka values are copied into the
                ' third-chart arrays, for the three-chart mode typ 4.
                For p = 1 To 12
                    xx3(p) = x(p)
                Next
                For p = 1 To 20
                    s3(p) = s(p)
                    kka3(p) = ka(p)
                Next
                typ = 4 : lw = "3" : horoskop = "tranzytypor"
            ElseIf zest(lupKopia) = 12 Then
                daneRadixowe()
                danePartnerskie()
                daneTranzytowe()
                ' relacja runs on both radix data sets and the transit data; osoba2 then takes
                ' databiez.
                typ = 1 : lw = "n" : horoskop = "relacja"
                relacja()
                datybiez()
                osoba2 = databiez
                czasgw()
                domy("")
                pozycje("")
                zapTyp()
                aspekty()
            End If
        ElseIf zestaw = 7 Then
            ' Every entry after the first moves the return one year on, so successive calls give
            ' consecutive years.
            If lupKopia > 0 Then
                ysol = ysol + 1 : y = ysol
            End If
            lw = "s" : horoskop = "solariusz" : tabelkaAsp = True : solar("")
            datybiez()
            czasgw() : domy("") : pozycje("") : zapTyp() : aspekty() : odkryj = "zestaw"
            godzplan(graph)
        End If
        odkryj = "zestaw"
        ' lupKopia advances only after the chart is built, so the form choice below reads entry
        ' lupKopia − 1, the one just computed.
        lupKopia = lupKopia + 1
        If zestaw = 1 Or zestaw = 6 And Left(wyrazZest(lupKopia - 1), 1) = "A" Then
            ' When frm1 is hidden, the main form is hidden and shown again around frm1.Show.
            ' Either way wloz is set before frm1 shows or refreshes.
            If Not frm1.Visible Then
                frmAstrolog.Hide() : wloz = True : frm1.Show() : frmAstrolog.Show()
            Else
                wloz = True : frm1.Refresh()
            End If
        ElseIf zestaw = 2 Or zestaw = 6 And Left(wyrazZest(lupKopia - 1), 1) = "B" Then
            ' Entries 2, 5, 8 and 9 are exactly the set B entries whose horoskop is
            ' "aspektyGraficzne", and they open frmAspektyG.
            If zest(lupKopia - 1) = 2 Or zest(lupKopia - 1) = 5 Or zest(lupKopia - 1) = 8 Or zest(lupKopia - 1) = 9 Then
                frmAspektyG.Show()
            Else
                frmAspektyW.Show()
            End If
        Else
            ' Sets C, D, E and 7 all show their chart in frmLupa, refreshing it if it is already
            ' visible.
            If Not frmLupa.Visible Then
                frmLupa.Show()
            Else
                frmLupa.Refresh()
            End If
        End If
        ' Only the two profection charts zero linasp, so only they get the saved value back.
        If horoskop = "profekcja" Or horoskop = "profeksol" Then linasp = linaspel
    End Sub
End Module
