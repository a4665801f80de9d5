' Draws the planetary aspect chart. It steps day by day through the chosen year range and plots
' the successive ecliptic positions of object kszu on a zodiac wheel, joining them with lines. It
' then lists up to 50 recorded dates, with the positions of both objects, in a table of one or two
' blocks. Almost all data moves through shared module state: d, m and y feed datajul and badd,
' konplan fills s() and gFlag, and the h* and kredka/barwa helpers draw at the cursor in wiersz
' and kolumna. The range is set and esol checked before drawing, and the table reads the arrays
' that the stepping loop fills.
Partial Module Proced
    Public Sub rysujWielobok(ByVal graph As Graphics)
        Dim k, wy, c As Integer : Dim jp(199) As Double
        Dim lpoz(199) As Double : Dim kp(49) As String
        Dim j As Short : Dim r As Integer = 17 'odstęp między liniami

        With frmAstrolog

            .mnuCzas.Visible = True : .mnuCzas.Enabled = False
            nieradix = "Kryształ planetarny" : horoskop = "krysztaly"
            ekon = 1 : ebad = 1 : zmiana = "0"
            ' jdkonc is the Julian day of 31 December of year yk moved half a day later; jpocz
            ' below is 1 January of the start year moved half a day earlier.
            d = 31 : m = 12 : y = yk
            datajul()
            jdkonc = jd + 0.5
            ' When printing, the start year comes from ys; otherwise ys is overwritten with yp so
            ' that the printed range heading matches the year the stepping starts from.
            If drukuj Then y = ys Else ys = yp : y = yp
            m = 1 : d = 1 : g = 0 : f = 0 : skd = 0 : sc = "0"
            datajul()
            jpocz = jd - 0.5

            konplan("konplabis") 'oblicza współrzędne planety

            ' An esol above 32000 after the first konplan call stops the drawing before the wheel
            ' is painted: frm1 is hidden and menu 1 is reloaded.
            If esol > 32000 Then
                frm1.Hide()
                wczytajMenu(1)
                Exit Sub
            End If

            gFlag = 2
            k = 0
            AktForm = 1
            kredka(16)
            hSize(12)
            hlocate(3, 1)
            hName("Arial")
            hprint("ASPEKT PLANETARNY", graph)
            hName("Astrolog1")
            ' The three glyphs (object kszu, aspect ld, object lszu) are single characters taken
            ' by index from pla and kk, each placed by an offset from wiersz and kolumna.
            hlocate(wiersz + 0.2, kolumna + 1)
            barwa2(kszu)
            hprint(Mid(pla, kszu, 1), graph)
            hlocate(wiersz, kolumna + 0.5)
            barwa1(ld)
            hprint(Mid(kk, ld, 1), graph)
            hlocate(wiersz, kolumna + 0.5)
            barwa2(lszu)
            hprint(Mid(pla, lszu, 1), graph)
            kredka(16)
            hlocate(wiersz - 0.2, kolumna - 0.5)
            hName("Arial")
            hlocate(wiersz + 4, 1)
            hSize(10)
            hprint("zakres lat:" + Str(ys) + " -" + Str(yk), graph)
            hprint("czas GMT", graph)
            hprint("", graph)
            If retro = False Then
                ' The retrogradation note is left out only when aw is "4" and the pair is objects
                ' 1 and 2, in either order.
                If Not (aw = "4" And (kszu = 1 And lszu = 2 Or kszu = 2 And lszu = 1)) Then
                    hprint("bez uwzględnienia retrogradacji", graph)
                    hprint("", graph)
                End If
            Else
                hprint("z uwzględnieniem retrogradacji", graph)
                hprint("", graph)
            End If
            ' ok keeps the text row reached here so that the legend after the loop is placed below
            ' it.
            ok = wiersz
            If ved Then
                wykreslAyanamse(graph)
            End If
            xasc = 0 : xd = 0
            st = 0.78350514

            o1 = 291 * st : o2 = 241 * st : o3 = 232 * st
            ' When orient And Not drukuj is True it counts as -1, so on screen in that orientation
            ' the wheel centre moves from (406, 228) to (366, 242).
            m0 = 406 + 40 * (orient And Not drukuj)
            n0 = 228 - 14 * (orient And Not drukuj)


            ' The ring radii are 291, 241 and 232 scaled by st; krechy draws between the outer two
            ' rings and kreski between the inner two, both reading the radii from kaa1 and kaa2.
            kaa1 = o1 : kaa2 = o2
            krechy(graph)

            kaa1 = o2 : kaa2 = o3
            kreski(graph)

            wy = 10
            ewka = 266 * st
            For j = 1 To 12
                qa(j) = 90
                ' Each label sits 15° past a 30° sector boundary, so at the middle of its sector,
                ' on radius ewka.
                mx = m0 - fnx(ewka, 15 - xd + 30 * j)
                ny = n0 + fny(ewka, 15 - xd + 30 * j)
                ' c cycles the twelve labels starting from 11: with wy = 10, j = 1 gives 11, j = 2
                ' gives 12, j = 3 gives 13 - 12 = 1, and so on until j = 12 gives 10.
                c = wy + j - 12 * Int((wy + j) / 13)
                hName("Astrolog2")
                kredka(9)
                hSize(16)
                If c <> 6 Then
                    fontStyl = FontStyle.Bold
                Else : fontStyl = FontStyle.Regular
                End If
                hlocate(ny / 5.5 - 1, mx / 7 - 0.75)
                ' (c > 10) is -1 when true, so c = 1 to 10 map to character codes 54 to 63 and c =
                ' 11 and 12 map to 65 and 66, skipping 64.
                hprint(Chr(53 + c - (c > 10)), graph)

                kredka(16)
            Next
            okrag(m0, n0, o1, atrament, graph)
            okrag(m0, n0, o2, atrament, graph)
            okrag(m0, n0, o3, atrament, graph)
            ' o4 is the radius midway between the two inner rings; every plotted position lies on
            ' it, at angle 90 plus the ecliptic longitude.
            o4 = (o2 + o3) / 2

            k = 0
            lpoz(0) = s(kszu)
            jp(0) = s(lszu) 'zapamiętano pozycje eklipt 1 obiektu w lpoz i 2 w jp
            datybiezInfo()
            kp(0) = databiez 'zapamiętano datę aspektu w tablicy kp

            .mnuCzas.Text = databiez
            .menuForm.Refresh()

            barwa1(ld)
            yp = y

            ' The loop ends at the end year or once k reaches 199, the last index of jp and lpoz;
            ' each pass marks the current point (with a second ring on the first one) and then
            ' advances the date by one day.
            Do While y <= yk And k < 199
                mj = m0 - fnx(o4, 90 + lpoz(k))
                nj = n0 + fny(o4, 90 + lpoz(k))
                okrag(mj, nj, 2, atrament, graph)
                If k = 0 Then
                    okrag(mj, nj, 3, atrament, graph)
                End If

                ekon = 2 : ebad = 1
                d = d + 1
                badd()
                zmiana = "0" : sc = "0"
                konplan("konplaelekt") 'określa położenia 1 obiektu w funcji kroku czasowego

                If y <= yk And gFlag <> 1 Then

                    k = k + 1
                    lpoz(k) = s(kszu)
                    jp(k) = s(lszu) 'zapamiętano pozycje obu obiektów
                    ' kp has only 50 slots (0 to 49), so dates are kept for the first 50 points
                    ' while positions continue up to 199.
                    If k < 50 Then
                        datybiezInfo()
                        kp(k) = databiez 'zapamiętano datę aspektu
                    End If
                    mi = m0 - fnx(o4, 90 + lpoz(k))
                    ni = n0 + fny(o4, 90 + lpoz(k))
                    okrag(mi, ni, 2, atrament, graph)
                    hgruba(2)
                    ' The new point is joined to the previous one with a thick line, and mj and nj
                    ' then move to the new point.
                    hline(mi, ni, mj, nj, graph)
                    mj = m0 - fnx(o4, 90 + lpoz(k))
                    nj = n0 + fny(o4, 90 + lpoz(k))

                Else
                    ' gFlag = 1 from konplan jumps straight to the table, skipping the legend and
                    ' the no-aspect check.
                    If gFlag = 1 Then
                        hgruba(1)
                        kredka(16)
                        GoTo liczba
                    End If
                End If

            Loop

            hlocate(ok + 1, 1)
            hSize(10)
            hName("Arial")
            fontStyl = FontStyle.Regular
            ' After the loop, y can still be inside the range only if the 199-step cap stopped it;
            ' the message then notes that the table keeps just 50 rows.
            If y <= yk And k > 49 Then
                MsgBox("Program wpisuje do tabeli jedynie 50 kolejnych aspektów planetarnych",
                        vbInformation, "Przekroczenie liczby aspektów planetarnych w wybranym zakresie lat")
            End If

            kredka(16)
            If k > 0 Then

                hprint("w kole zodiakalnym połączono", graph)
                hprint("", graph)
                hprint("kolejne pozycje ekliptyczne ", graph)
                barwa2(kszu)
                hName("Astrolog1")
                hgruba(1)
                ok = wiersz
                hlocate(wiersz + 0.2, kolumna - 0.5)
                hprint(Mid(pla, kszu, 1), graph)
                kredka(16)
                hName("Arial")
                hlocate(ok, 1)
                hprint("", graph)
                ' The count is k + 1 because point 0, recorded before the loop, is included.
                hprint("uwzględniając " + (k + 1).ToString + " pkt zodiaku", graph)
            End If

            ' With no step taken and no first date there is nothing to tabulate, so the message is
            ' printed and the menu caption cleared before leaving.
            If kp(0) = vbNullString And k = 0 Then
                hlocate(39.5, 35.5 + 6 * (orient And Not drukuj) + (drukuj))
                hprint("Brak wybranego aspektu w wybranym zakresie lat", graph)
                .mnuCzas.Visible = False
                .mnuCzas.Text = vbNullString
                .menuForm.Refresh()
                Exit Sub
            End If

liczba:
            AktForm = 2

            ' On screen in this orientation the table is shifted by (606, -450) times the scale
            ' factors, and the same offset is stored in bmtx and bmty with trans set.
            If (orient And Not drukuj) Then
                graph.TranslateTransform(606 * skalaX, -450 * skalaY)
                trans = True
                bmtx = 606 * skalaX : bmty = -450 * skalaY
            End If

            fontStyl = FontStyle.Regular
            hSize(9)
            ow = 12 : k1 = 0
            hName("Arial")
            ow = 2 : k1 = 0
            hlocate(ow, 2.8)
            hprint("lp.", graph)
            hlocate(ow, 8)
            hprint("data aspektu", graph)
            hlocate(ow, 22.5)
            hprint("położenie", graph)
            hName("Astrolog1")
            barwa2(kszu)
            hlocate(wiersz + 0.2, kolumna) : hprint(Mid(pla, kszu, 1), graph) 'obiekt pierwszy
            hName("Arial")
            kredka(16)
            hlocate(ow, 35)
            hprint("położenie", graph)
            hName("Astrolog1")
            barwa2(lszu)
            hlocate(wiersz + 0.2, kolumna) : hprint(Mid(pla, lszu, 1), graph) 'obiekt drugi
            hName("Arial")
            kredka(16)
            ' ow is the table's text row: the header takes 3.273 rows and each data row takes
            ' 3.091.
            ow = ow + 3.273
            ' Rows 0 to lp are printed, at most 50, because kp holds only 50 dates.
            If k > 49 Then
                lp = 49
            Else
                lp = k
            End If

            ' All header outlines start at x = 2 and end at 32, 143, 231 and 319, each r = 17
            ' high, so their right edges form the column dividers.
            hprostokatpusty(2, 4, 32, 4 + r, graph)
            hprostokatpusty(2, 4, 143, 4 + r, graph)
            hprostokatpusty(2, 4, 231, 4 + r, graph)
            hprostokatpusty(2, 4, 319, 4 + r, graph)

            For j = 0 To lp
                If j = 24 Or j = lp Then
                    ' Column outlines are drawn when the first block fills (j = 24) and at the
                    ' last row; (j > 24) is -1, so second-block boxes move right by 319 and lose
                    ' 25 rows of height. Example: j = 24 gives 6 + 17 * 26 = 448, and j = 30 gives
                    ' 6 + 17 * 32 - 425 = 125, starting at x = 321.
                    hprostokatpusty(2 - 319 * (j > 24), 4, 32 - 319 * (j > 24), 6 + r * (j + 2) + 25 * r * (j > 24), graph)
                    hprostokatpusty(32 - 319 * (j > 24), 4, 143 - 319 * (j > 24), 6 + r * (j + 2) + 25 * r * (j > 24), graph)
                    hprostokatpusty(143 - 319 * (j > 24), 4, 231 - 319 * (j > 24), 6 + r * (j + 2) + 25 * r * (j > 24), graph)
                    hprostokatpusty(231 - 319 * (j > 24), 4, 319 - 319 * (j > 24), 6 + r * (j + 2) + 25 * r * (j > 24), graph)
                End If
                ' Row numbers 1 to 9 (j < 9) move half a column right; Right(Str(...), 2) keeps
                ' Str's leading space so they line up with two-digit numbers.
                hlocate(ow, 2.5 - 0.5 * (j < 9) + 45.57 * k1)
                hprint(Right(Str(j + 1), 2), graph)
                datybiez() : hlocate(ow, 6 + 45.57 * k1)
                hprint(kp(j), graph) 'wpisuje do tablicy daty kolejnych aspektów
                ' The longitude is passed to gwiazdyEklipt through zet, and the x1, y1, z1 and z0
                ' it leaves are printed as degrees, minutes, seconds and a sign glyph from zzod.
                zet = lpoz(j) : gwiazdyEklipt(3)
                hlocate(ow, 22 + 45.57 * k1)
                ' Each number is the two-character entry of ng starting at position 2 * n + 1, so
                ' entry 0 starts at character 1; CByte throws if that position passes 255.
                hprint(Mid(ng, CByte(2 * x1 + 1), 2) + "°", graph) 'wpisuje kolejne wart kątów obiektu 1 do tabeli
                hlocate(ow, 25 + 45.57 * k1)
                hprint(Mid(ng, CByte(2 * y1 + 1), 2) + "'", graph)
                hlocate(ow, 28 + 45.57 * k1)
                hprint(Mid(ng, CByte(2 * z1 + 1), 2) + Chr(34), graph)
                hName("Astrolog1")
                hlocate(ow + 0.2, 31.3 + 45.57 * k1)
                kredka(1)
                hprint(Mid(zzod, CByte(z0), 1), graph)

                zet = jp(j) : gwiazdyEklipt(3)
                hlocate(ow, 34.5 + 45.57 * k1)
                hName("Arial")
                kredka(16)
                hprint(Mid(ng, CByte(2 * x1 + 1), 2) + "°", graph) 'wpisuje kolejne wart kątów obiektu 2 do tabeli
                hlocate(ow, 37.5 + 45.57 * k1)
                hprint(Mid(ng, CByte(2 * y1 + 1), 2) + "'", graph)
                hlocate(ow, 40.5 + 45.57 * k1)
                hprint(Mid(ng, CByte(2 * z1 + 1), 2) + Chr(34), graph)
                hName("Astrolog1")
                kredka(1)
                hlocate(ow, 43.8 + 45.57 * k1)
                hprint(Mid(zzod, CByte(z0), 1), graph)
                kredka(16)
                hName("Arial")
                ow = ow + 3.091

                ' After the 25th row the table continues in a second block: k1 = 1 shifts every
                ' column by 45.57, and ow returns to the top, where the header is drawn again.
                If lp > 24 And j = 24 Then

                    k1 = 1 : ow = 2

                    hprostokatpusty(321, 4, 351, 4 + r, graph)
                    hprostokatpusty(321, 4, 462, 4 + r, graph)
                    hprostokatpusty(321, 4, 550, 4 + r, graph)
                    hprostokatpusty(321, 4, 638, 4 + r, graph)

                    hlocate(ow, 2.8 + 45.57 * k1)
                    hprint("lp.", graph)
                    hlocate(ow, 8 + 45.57 * k1)
                    hprint("data aspektu", graph)
                    hlocate(ow, 22.5 + 45.57 * k1)
                    hprint("położenie", graph)
                    hlocate(wiersz + 0.2, kolumna) : hName("Astrolog1")
                    barwa2(kszu) : hprint(Mid(pla, kszu, 1), graph)
                    hName("Arial")
                    kredka(16)
                    hlocate(ow, 35 + 45.57 * k1)
                    hprint("położenie", graph)
                    hName("Astrolog1")
                    barwa2(lszu)
                    hlocate(wiersz + 0.2, kolumna) : hprint(Mid(pla, lszu, 1), graph)
                    hName("Arial")
                    kredka(16)
                    ow = ow + 3.091

                End If

            Next

            hgruba(2)
            ' The thick outer frame depends on lp: up to 23 it ends under the last row, and a full
            ' first block ends at 448. For 25 to 48 the second frame uses j, which equals lp + 1
            ' after the loop, so lp = 30 gives 125. lp = 0 gets no frame.
            If lp > 0 And lp < 24 Then
                hprostokatpusty(2, 4, 319, 6 + r * (lp + 2), graph)
            ElseIf lp = 24 Then
                hprostokatpusty(2, 4, 319, 448, graph)
            ElseIf lp > 24 And lp < 49 Then
                hprostokatpusty(2, 4, 319, 448, graph)

                hprostokatpusty(322, 4, 638, 6 + r * (j + 1) + 25 * r * (j > 24), graph)

            End If

            ' With 50 rows both blocks are full, so one frame covers them both.
            If lp = 49 Then
                hprostokatpusty(2, 4, 638, 448, graph)
            End If

            hgruba(1)
            hSize(6.5)
            hlocate(83, 1)
            ' The copy text goes at row 83 in small type, and the date caption is hidden again
            ' once the drawing is finished.
            hprint(copy, graph)
            .mnuCzas.Visible = False
            .mnuCzas.Text = vbNullString
            .menuForm.Refresh()

        End With

    End Sub

End Module
