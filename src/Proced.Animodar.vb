' Draws a radix horoscope onto the given Graphics: a header, the three triplicity rulers, the
' houses, the wheel, the aspects and the planets. It then searches for the Animodar planet in a
' fixed order of stages, starting with the triplicity rulers, then the syzygy Ascendant ruler,
' then lk1 to lk4. When there is a tie, message boxes let the user pick one planet. The chosen
' planet's degree within its sign is then copied onto the nearer of the Ascendant (s(13)) or MC
' (s(14)); when the Ascendant orb is within 3°, monomoiria is offered instead, and rektyfikuj runs
' after either change. All working data lives in module-wide arrays and variables (s, sA, da, ds,
' av, wyrazLong, ik, ik1–ik3, lk1–lk4, iksel), and iksel and lk1–lk4 are read only after syzygia()
' has run.
Partial Module Proced

    Public Sub animodar(ByVal graph As Graphics)
        Dim da5 As Integer
        ' Twelve sign names, each padded to exactly 10 characters, so sign n starts at 10*n-9. For
        ' n=2 the slice starts at 11 and Trim gives "Byka". The order must match the 1–12 sign
        ' numbers stored in da.
        Dim planetyAnimodar As String = "Barana    Byka      Bliźniąt  Raka      Lwa       Panny     Wagi      Skorpiona Strzelca  KoziorożcaWodnika   Ryb       "
        ' Slots 1–8 hold the result message for each candidate planet number, keyed by the same
        ' 1–8 range the searches use. Slot 0 is only scratch space for removing duplicate digits
        ' from wyrazLong.
        Dim wiadomosc2(8) As String
        ' Both orbs start at 30, above any folded orb the code computes (0–15). They are only read
        ' after being recomputed from the chosen planet.
        Dim nowyasc As Double = 30
        Dim nowymc As Double = 30
        Dim AscAni As Boolean = False
        Dim MCAni As Boolean = False


        ' schowek runs twice around syzygia, first with elekt 0 and then with elekt 1. The lookup
        ' variables are cleared beforehand, and this order is kept as written.
        lupZac = Nothing
        lupJal = Nothing
        LupData = Nothing
        elekt = 0

        schowek()
        syzygia()

        elekt = 1
        schowek()

        ' Radix mode is set before the chart is drawn. The switch to animodar mode comes only
        ' after the drawing calls below have finished.
        lw = "r"
        horoskop = "radix"
        typ = 1
        lupZac = Nothing
        lupJal = Nothing
        LupData = Nothing

        ' In VB a True comparison is -1, so the row is 1 + 5.5 = 6.5 when orient is on and not
        ' printing, and 1 otherwise.
        hlocate(1, 1 - 5.5 * (orient = True And drukuj = False))

        poziomLogo = -0.5
        wstawLogo(graph)
        hSize(10)

        hprint("H O R O S K O P    R A D I X", graph)
        hlocate(11, 1)
        hSize(9)

        hprint(osobaA1, graph)
        hprint("", graph)

        datybiez()

        hprint(databiez, graph)
        hprint("", graph)
        hprint(mt, graph)
        hprint("", graph)
        hprint("", graph)
        hprint("władcy troistości:", graph)
        hprint("", graph)

        hName("Astrolog1")
        ' At this point wyrazLong holds three digit characters, each a position in pla, and
        ' Mid(pla, digit, 1) prints one character per triplicity ruler. The same three digits are
        ' parsed into ik1–ik3 further down, so wyrazLong must stay unchanged until then.
        hprint(Mid(pla, Mid(wyrazLong, 1, 1), 1), graph)
        hprint(Mid(pla, Mid(wyrazLong, 2, 1), 1), graph)
        hprint(Mid(pla, Mid(wyrazLong, 3, 1), 1), graph)


        ' Leaves a four-row gap below the current row wiersz before the house list is printed.
        hlocate(wiersz + 4, 1)

        czasgw()
        domy("")
        pozycje("")
        drukujDomy(1, graph)
        zapTyp()
        kolko(graph)

        aspklik(graph)
        ' On screen in landscape orientation the chart is shifted by (600, -450) scaled, and
        ' bmtx/bmty/trans record that offset. The ResetTransform block near the end undoes it, so
        ' the two blocks must stay paired with no exit between them.
        If orient = True And drukuj = False Then
            graph.TranslateTransform((600) * skalaX, (-450) * skalaY)
            bmtx = 600 * skalaX
            bmty = -450 * skalaY
            trans = True
        End If
        Planet(graph)
        aspclick(graph)

        ' From here on the module globals describe the animodar chart rather than the radix.
        lw = "f"
        aw = "20"
        horoskop = "animodar"

        ' ik1–ik3 become the triplicity ruler planet numbers through implicit conversion of each
        ' digit character. They stay fixed through the triplicity, syzygy and lk stages.
        ik1 = Mid(wyrazLong, 1, 1)
        ik2 = Mid(wyrazLong, 2, 1)
        ik3 = Mid(wyrazLong, 3, 1)

        ' iDruk(9) is parked in iDruk(0) and zeroed before zmienWladztwo. It is restored and
        ' zmienWladztwo is called again just before the transform reset, so both halves must
        ' always run together.
        iDruk(0) = iDruk(9)
        iDruk(9) = 0
        zmienWladztwo()

        ' da(i) is the sign number 1–12 taken from the longitude. For example 47.5° gives
        ' Int(1.58)+1 = 2. The degree text built below is Int(s - 30*(da-1) + 1), so 47.5° prints
        ' as Int(18.5) = "18° Byka". Only planets 1–8 are copied into s; for 13 and 14 just the
        ' sign is computed here.
        For i As Short = 1 To 8
            s(i) = sA(i)
            da(i) = Int(sA(i) / 30) + 1
        Next i
        da(13) = Int(sA(13) / 30) + 1
        da(14) = Int(sA(14) / 30) + 1

        ' wyrazLong is now reused to collect candidate planet digits, one character per hit. Each
        ' later stage runs only while it is still empty, which gives the stages their priority
        ' order.
        wyrazLong = Nothing
        wyraz = Nothing
        wyraz0 = Nothing
        wyraz1 = Nothing
        wyraz2 = Nothing


        ' 1

        If ds(1, ik1) = da(ik1) Or ds(2, ik1) = da(ik1) Then
            ' Stage 1 (first test): a triplicity ruler qualifies when its sign da equals ds(1,·)
            ' or ds(2,·), the sign(s) the messages call the ones it rules. Every qualifying ruler
            ' appends its digit, so the result has zero to three digits.
            wyrazLong = ik1.ToString
            wiadomosc2(ik1) = "Animodarem jest władca troistości " & Trim(Mid(planetyy, 7 * ik1 - 6, 7)) & ", planeta która jest też władcą znaku, w którym się znajduje w " & Int(s(ik1) - 30 * (da(ik1) - 1) + 1).ToString & "° " _
            & Trim(Mid(planetyAnimodar, 10 * da(ik1) - 9, 10))
        End If
        If ds(1, ik2) = da(ik2) Or ds(2, ik2) = da(ik2) Then
            wyrazLong = wyrazLong & ik2.ToString
            wiadomosc2(ik2) = "Animodarem jest władca troistości " & Trim(Mid(planetyy, 7 * ik2 - 6, 7)) & ", planeta która jest też władcą znaku, w którym się znajduje w " & Int(s(ik2) - 30 * (da(ik2) - 1) + 1).ToString & "° " _
            & Trim(Mid(planetyAnimodar, 10 * da(ik2) - 9, 10))
        End If
        If ds(1, ik3) = da(ik3) Or ds(2, ik3) = da(ik3) Then
            wyrazLong = wyrazLong & ik3.ToString
            wiadomosc2(ik3) = "Animodarem jest władca troistości " & Trim(Mid(planetyy, 7 * ik3 - 6, 7)) & ", planeta która jest też władcą znaku, w którym się znajduje w " & Int(s(ik3) - 30 * (da(ik3) - 1) + 1).ToString & "° " _
            & Trim(Mid(planetyAnimodar, 10 * da(ik3) - 9, 10))
        End If


        ' 2 

        If wyrazLong = Nothing Then
            ' Stage 2 runs only if no ruler passed stage 1. Here ds(3,·), described in the
            ' messages as the exaltation sign, must equal the ruler's current sign.
            If ds(3, ik1) = da(ik1) Then
                wyrazLong = ik1.ToString
                wiadomosc2(ik1) = "Animodarem jest władca troistości " & Trim(Mid(planetyy, 7 * ik1 - 6, 7)) & ", planeta wywyższona w znaku, w którym się znajduje w " & Int(s(ik1) - 30 * (da(ik1) - 1) + 1).ToString & "° " _
                & Trim(Mid(planetyAnimodar, 10 * da(ik1) - 9, 10))
            End If
            If ds(3, ik2) = da(ik2) Then
                wyrazLong = wyrazLong & ik2.ToString
                wiadomosc2(ik2) = "Animodarem jest władca troistości " & Trim(Mid(planetyy, 7 * ik2 - 6, 7)) & ", planeta wywyższona w znaku, w którym się znajduje w " & Int(s(ik2) - 30 * (da(ik2) - 1) + 1).ToString & "° " _
                & Trim(Mid(planetyAnimodar, 10 * da(ik2) - 9, 10))
            End If
            If ds(3, ik3) = da(ik3) Then
                wyrazLong = wyrazLong & ik3.ToString
                wiadomosc2(ik3) = "Animodarem jest władca troistości " & Trim(Mid(planetyy, 7 * ik3 - 6, 7)) & ", planeta wywyższona w znaku, w którym się znajduje w " & Int(s(ik3) - 30 * (da(ik3) - 1) + 1).ToString & "° " _
                & Trim(Mid(planetyAnimodar, 10 * da(ik3) - 9, 10))
            End If
        End If

        ' 3

        If wyrazLong = Nothing Then
            ' Stage 3 runs one loop per triplicity ruler. Each loop takes the first planet i from
            ' 1–8, skipping 6, that rules the sign the ruler stands in and also stands in a sign
            ' it rules itself. Exit For keeps at most one hit per ruler, so up to three digits are
            ' appended and repeats are possible, such as "535".
            For i As Short = 1 To 8
                If i <> 6 And (ds(1, i) = da(ik1) Or ds(2, i) = da(ik1)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                    wyrazLong = wyrazLong & i.ToString
                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w ktorym się znajduje i władca znaku, w którym znajduje się władca troistości " & Trim(Mid(planetyy, 7 * ik1 - 6, 7))
                    ' ik is only a provisional value here, because each following loop may
                    ' overwrite it. The final ik is settled after duplicates are removed.
                    ik = i
                    Exit For
                End If
            Next
            For i As Short = 1 To 8
                If i <> 6 And (ds(1, i) = da(ik2) Or ds(2, i) = da(ik2)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                    wyrazLong = wyrazLong & i.ToString
                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w ktorym się znajduje i władca znaku, w którym znajduje się władca troistości " & Trim(Mid(planetyy, 7 * ik2 - 6, 7))
                    ik = i
                    Exit For
                End If
            Next
            For i As Short = 1 To 8
                If i <> 6 And (ds(1, i) = da(ik3) Or ds(2, i) = da(ik3)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                    wyrazLong = wyrazLong & i.ToString
                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w ktorym się znajduje i władca znaku, w którym znajduje się władca troistości " & Trim(Mid(planetyy, 7 * ik3 - 6, 7))
                    ik = i
                    Exit For
                End If
            Next
        End If

        ' 4
        If wyrazLong = Nothing Then
            ' Stage 4 has the same three-loop shape as stage 3, but the candidate must stand in
            ' its exaltation sign (ds(3,i)) instead of a sign it rules.
            For i As Short = 1 To 8
                If i <> 6 And (ds(1, i) = da(ik1) Or ds(2, i) = da(ik1)) And ds(3, i) = da(i) Then
                    wyrazLong = wyrazLong & i.ToString
                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", wywyższona w znaku, w ktorym się znajduje i władca znaku, w którym znajduje się władca troistości " & Trim(Mid(planetyy, 7 * ik1 - 6, 7))
                    ik = i
                    Exit For
                End If
            Next
            For i As Short = 1 To 8
                If i <> 6 And (ds(1, i) = da(ik2) Or ds(2, i) = da(ik2)) And ds(3, i) = da(i) Then
                    wyrazLong = wyrazLong & i.ToString
                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", wywyższona w znaku, w ktorym się znajduje i władca znaku, w którym znajduje się władca troistości " & Trim(Mid(planetyy, 7 * ik2 - 6, 7))
                    ik = i
                    Exit For
                End If
            Next
            For i As Short = 1 To 8
                If i <> 6 And (ds(1, i) = da(ik3) Or ds(2, i) = da(ik3)) And ds(3, i) = da(i) Then
                    wyrazLong = wyrazLong & i.ToString
                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", wywyższona w znaku, w ktorym się znajduje i władca znaku, w którym znajduje się władca troistości " & Trim(Mid(planetyy, 7 * ik3 - 6, 7))
                    ik = i
                    Exit For
                End If
            Next
        End If

        ' Duplicate digits are removed while first-seen order is kept. For example "55" becomes
        ' "5", "535" becomes "53", and "555" becomes "5" through the scratch slot wiadomosc2(0).
        ' Three distinct digits stay at length 3.
        If wyrazLong <> Nothing Then
            If Len(wyrazLong) = 2 Then
                If Left(wyrazLong, 1) = Right(wyrazLong, 1) Then
                    wyrazLong = Left(wyrazLong, 1)
                End If
            ElseIf Len(wyrazLong) = 3 Then
                wiadomosc2(0) = Left(wyrazLong, 1)
                If Mid(wyrazLong, 2, 1) <> Mid(wyrazLong, 1, 1) Then
                    wiadomosc2(0) = wiadomosc2(0) & Mid(wyrazLong, 2, 1)
                End If
                If Mid(wyrazLong, 3, 1) <> Mid(wyrazLong, 1, 1) And Mid(wyrazLong, 3, 1) <> Mid(wyrazLong, 2, 1) Then
                    wiadomosc2(0) = wiadomosc2(0) & Mid(wyrazLong, 3, 1)
                End If
                wyrazLong = wiadomosc2(0)
            End If

            ' ik1–ik3 are overwritten here with the candidate digits. The syzygy and lk fallbacks
            ' below run only when wyrazLong is empty, and in that case this block was skipped, so
            ' their comparisons still see the triplicity rulers.
            If Len(wyrazLong) = 3 Then
                ik1 = CInt(Left(wyrazLong, 1))
                ik2 = CInt(Mid(wyrazLong, 2, 1))
                ik3 = CInt(Right(wyrazLong, 1))
                ' The first box lists all three candidates and asks only about ik1. Answering No
                ' leads to a second question about ik2. Whatever is picked, wyrazLong is reduced
                ' to that single digit.
                da5 = MsgBox("Animodarem może być " & Trim(Mid(planetyy, 7 * ik1 - 6, 7)) & " w " & Int(s(ik1) - 30 * (da(ik1) - 1) + 1).ToString & "° " _
                & Trim(Mid(planetyAnimodar, 10 * da(ik1) - 9, 10)) & vbCrLf & Trim(Mid(planetyy, 7 * ik2 - 6, 7)) & " w " & Int(s(ik2) - 30 * (da(ik2) - 1) + 1).ToString & "° " _
                & Trim(Mid(planetyAnimodar, 10 * da(ik2) - 9, 10)) & "lub" & vbCrLf & Trim(Mid(planetyy, 7 * ik3 - 6, 7)) & " w " & Int(s(ik3) - 30 * (da(ik3) - 1) + 1).ToString & "° " _
                & Trim(Mid(planetyAnimodar, 10 * da(ik3) - 9, 10)) & vbCrLf & "Czy wybierasz planetę " & Trim(Mid(planetyy, 7 * ik1 - 6, 7)) & " ?", vbYesNo, "Rektyfikacja horoskopu")
                If da5 = vbYes Then
                    ik = ik1
                Else
                    da5 = MsgBox("Czy wybierasz planetę " & Trim(Mid(planetyy, 7 * ik2 - 6, 7)) & "", vbYesNo, "Rektyfikacja horoskopu")
                    If da5 = vbYes Then
                        ik = ik2
                    Else
                        ik = ik3  'powinny być numerami planet
                    End If
                End If
                wyrazLong = ik.ToString
            ElseIf Len(wyrazLong) = 2 Then
                ik1 = CInt(Left(wyrazLong, 1))
                ik2 = CInt(Right(wyrazLong, 1))
                ' With two candidates, the box joins their stored stage messages and a Yes or No
                ' picks between them.
                da5 = MsgBox(wiadomosc2(ik1) & " lub" & vbCrLf & wiadomosc2(ik2) & vbCrLf & "Czy wybierasz planetę " & Trim(Mid(planetyy, 7 * ik1 - 6, 7)) & " ?", vbYesNo, "Rektyfikacja horoskopu")
                If da5 = vbYes Then
                    ik = ik1
                Else
                    ik = ik2
                End If
                wyrazLong = ik.ToString
            ElseIf Len(wyrazLong) = 1 Then
                ' A single surviving digit is the Animodar, and its message is already in
                ' wiadomosc2(ik).
                ik = CInt(wyrazLong)
            End If
        End If

        ' This fallback is used only when no triplicity stage found anything and iksel is
        ' positive. The four tests are applied to iksel: it rules its own sign, it is exalted
        ' there, or some planet ruling iksel's sign is either in its own sign or in its
        ' exaltation.
        If wyrazLong = Nothing And iksel > 0 Then


            If ds(1, iksel) = da(iksel) Or ds(2, iksel) = da(iksel) Then
                wyrazLong = iksel.ToString
                wiadomosc2(iksel) = "Animodarem jest władca Ascendentu syzygii " & Trim(Mid(planetyy, 7 * iksel - 6, 7)) & ", planeta która jest też władcą znaku, w którym się znajduje w " & Int(s(iksel) - 30 * (da(iksel) - 1) + 1).ToString & "° " _
            & Trim(Mid(planetyAnimodar, 10 * da(iksel) - 9, 10))
                ik = iksel
            ElseIf ds(3, iksel) = da(iksel) Then
                wyrazLong = iksel.ToString
                wiadomosc2(iksel) = "Animodarem jest władca Ascendentu syzygii " & Trim(Mid(planetyy, 7 * iksel - 6, 7)) & ", planeta wywyższona w znaku, w którym się znajduje w " & Int(s(iksel) - 30 * (da(iksel) - 1) + 1).ToString & "° " _
            & Trim(Mid(planetyAnimodar, 10 * da(iksel) - 9, 10))
                ik = iksel
            Else
                For i As Short = 1 To 8
                    ' Unlike the triplicity stages, this chain appends at most one digit, so no
                    ' choice box is needed afterwards.
                    If i <> 6 And (ds(1, i) = da(iksel) Or ds(2, i) = da(iksel)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                        wyrazLong = wyrazLong & i.ToString
                        wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w którym się znajduje i władca znaku, w którym znajduje się władca Ascendentu Syzygii " & Trim(Mid(planetyy, 7 * iksel - 6, 7))
                        ik = i
                        Exit For
                    End If
                Next

                If wyrazLong = Nothing Then
                    For i As Short = 1 To 8
                        If i <> 6 And (ds(1, i) = da(iksel) Or ds(2, i) = da(iksel)) And ds(3, i) = da(i) Then
                            wyrazLong = wyrazLong & i.ToString
                            wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & " w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                            & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", wywyższona w znaku, w którym się znajduje i władca znaku, w którym znajduje się władca Ascendentu Syzygii " & Trim(Mid(planetyy, 7 * iksel - 6, 7))
                            ik = i
                            Exit For
                        End If
                    Next
                End If
            End If

        End If

        ' This is the last resort. The candidates lk1, lk2, lk3 and lk4 are tried in that order,
        ' described by the messages as the syzygy's term, decan, sign ruler and exalted planet.
        ' Each one is skipped if it equals a triplicity ruler or an earlier lk, and each gets the
        ' same four tests as iksel.
        If wyrazLong = Nothing Then
            MsgBox("Żaden z władców troistości ani władca Ascendentu Syzygii nie jest Animodarem" & vbCrLf & "Animodar będzie poszukiwany wśród władców termy, dekanatu, władcy znaku Syzygii lub planety wywyższonej w znaku Sygyzii", vbInformation, "Rektyfikacja horoskopu")
            If lk1 <> ik1 And lk1 <> ik2 And lk1 <> ik3 Then
                ' ik keeps lk1 even when all four tests fail. That has no effect, because nothing
                ' is reported unless wyrazLong ends up non-empty.
                ik = lk1
                If ds(1, ik) = da(ik) Or ds(2, ik) = da(ik) Then
                    wyrazLong = wyrazLong & ik.ToString
                    wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta władająca termą Syzygii, która jest władcą znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))
                ElseIf ds(3, ik) = da(ik) Then
                    wyrazLong = wyrazLong & ik.ToString
                    wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta władająca termą Syzygii, która jest wywyższona w znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                    & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))
                Else
                    For i As Short = 1 To 8
                        If i <> 6 And (ds(1, i) = da(lk1) Or ds(2, i) = da(lk1)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                            wyrazLong = wyrazLong & i.ToString
                            wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta będąca władcą znaku, w którym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                            & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & " i władcą znaku, w którym znajduje się władca termy Syzygii " & Trim(Mid(planetyy, 7 * lk1 - 6, 7))
                            ik = i
                            Exit For
                        End If
                    Next

                    If wyrazLong = Nothing Then
                        For i As Short = 1 To 8
                            If i <> 6 And (ds(1, i) = da(lk1) Or ds(2, i) = da(lk1)) And ds(3, i) = da(i) Then
                                wyrazLong = wyrazLong & i.ToString
                                wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta wywyższona w znaku, w ktorym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & " i władcą znaku, w którym znajduje się władca termy Syzygii " & Trim(Mid(planetyy, 7 * lk1 - 6, 7))
                                ik = i
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If


            If wyrazLong = Nothing Then
                ' lk2 has no zero check, unlike lk3 and lk4, which are tested for 0 before use.
                If lk2 <> lk1 And lk2 <> ik1 And lk2 <> ik2 And lk2 <> ik3 Then
                    ik = lk2
                    If ds(1, ik) = da(ik) Or ds(2, ik) = da(ik) Then
                        wyrazLong = wyrazLong & ik.ToString
                        wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta władająca dekanatem Syzygii, która jest władcą znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))
                    ElseIf ds(3, ik) = da(ik) Then
                        wyrazLong = wyrazLong & ik.ToString
                        wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta władająca dekanatem Syzygii, która jest wywyższona w znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))
                    Else
                        For i As Short = 1 To 8
                            If i <> 6 And (ds(1, i) = da(lk2) Or ds(2, i) = da(lk2)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                                wyrazLong = wyrazLong & i.ToString
                                wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta będąca władcą znaku, w którym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w ktorym znajduje się władca dekanatu Syzygii " & Trim(Mid(planetyy, 7 * lk2 - 6, 7))
                                ik = i
                                Exit For
                            End If
                        Next

                        If wyrazLong = Nothing Then
                            For i As Short = 1 To 8
                                If i <> 6 And (ds(1, i) = da(lk2) Or ds(2, i) = da(lk2)) And ds(3, i) = da(i) Then
                                    wyrazLong = wyrazLong & i.ToString
                                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta wywyższona w znaku, w ktorym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & " i władcą znaku, w którym znajduje się władca dekanatu Syzygii " & Trim(Mid(planetyy, 7 * lk2 - 6, 7))
                                    ik = i
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If

            If wyrazLong = Nothing Then
                ' The lk3 > 0 guard means a zero lk3 is treated as absent and skipped. This also
                ' avoids indexing da(0).
                If lk3 > 0 And lk3 <> lk1 And lk3 <> lk2 And lk3 <> ik1 And lk3 <> ik2 And lk3 <> ik3 Then
                    ik = lk3
                    If ds(1, ik) = da(ik) Or ds(2, ik) = da(ik) Then
                        wyrazLong = wyrazLong & ik.ToString
                        wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta władająca znakiem Syzygii, która jest władcą znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))

                    ElseIf ds(3, ik) = da(ik) Then
                        wyrazLong = wyrazLong & ik.ToString
                        wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta władająca znakiem Syzygii, która jest wywyższona w znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))
                    Else
                        For i As Short = 1 To 8
                            If i <> 6 And (ds(1, i) = da(lk3) Or ds(2, i) = da(lk3)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                                wyrazLong = wyrazLong & i.ToString
                                wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta będąca władcą znaku, w którym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w ktorym znajduje się planeta władająca znakiem Syzygii " & Trim(Mid(planetyy, 7 * lk3 - 6, 7))
                                ik = i
                                Exit For
                            End If
                        Next

                        If wyrazLong = Nothing Then
                            For i As Short = 1 To 8
                                If i <> 6 And (ds(1, i) = da(lk3) Or ds(2, i) = da(lk3)) And ds(3, i) = da(i) Then
                                    wyrazLong = wyrazLong & i.ToString
                                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta wywyższona w znaku, w którym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w ktorym znajduje się planeta władająca znakiem Syzygii " & Trim(Mid(planetyy, 7 * lk3 - 6, 7))
                                    ik = i
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If

            If wyrazLong = Nothing Then
                ' lk4 is skipped when it is zero or repeats any earlier candidate.
                If lk4 > 0 And lk4 <> lk1 And lk4 <> lk2 And lk4 <> lk3 And lk4 <> ik1 And lk4 <> ik2 And lk4 <> ik3 Then
                    ik = lk4
                    If ds(1, ik) = da(ik) Or ds(2, ik) = da(ik) Then
                        wyrazLong = wyrazLong & ik.ToString
                        wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta wywyższona w znaku Syzygii, która jest władcą znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))

                    ElseIf ds(3, ik) = da(ik) Then
                        wyrazLong = wyrazLong & ik.ToString
                        wiadomosc2(ik) = "Animodarem jest " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & ", planeta wywyższona w znaku Syzygii, która jest wywyższona w znaku, w którym się znajduje w " & Int(s(ik) - 30 * (da(ik) - 1) + 1).ToString & "° " _
                        & Trim(Mid(planetyAnimodar, 10 * da(ik) - 9, 10))
                    Else
                        For i As Short = 1 To 8
                            If i <> 6 And (ds(1, i) = da(lk4) Or ds(2, i) = da(lk4)) And (ds(1, i) = da(i) Or ds(2, i) = da(i)) Then
                                wyrazLong = wyrazLong & i.ToString
                                wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta będąca władcą znaku, w którym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w którym znajduje się planeta wywyższona w znaku Syzygii " & Trim(Mid(planetyy, 7 * lk4 - 6, 7))
                                ik = i
                                Exit For
                            End If
                        Next

                        If wyrazLong = Nothing Then
                            For i As Short = 1 To 8
                                If i <> 6 And (ds(1, i) = da(lk4) Or ds(2, i) = da(lk4)) And ds(3, i) = da(i) Then
                                    wyrazLong = wyrazLong & i.ToString
                                    wiadomosc2(i) = "Animodarem jest " & Trim(Mid(planetyy, 7 * i - 6, 7)) & ", planeta wywyższona w znaku, w którym się znajduje w " & Int(s(i) - 30 * (da(i) - 1) + 1).ToString & "° " _
                                    & Trim(Mid(planetyAnimodar, 10 * da(i) - 9, 10)) & ", władca znaku, w którym znajduje się planeta wywyższona w znaku Syzygii " & Trim(Mid(planetyy, 7 * lk4 - 6, 7))
                                    ik = i
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If

        End If

        If wyrazLong <> Nothing Then
            ' At this point ik is a single planet number from whichever stage succeeded, and its
            ' message was filled by that stage.
            MsgBox(wiadomosc2(ik), vbInformation, "Rektyfikacja horoskopu")
            For i As Byte = 1 To 7
                ' A flag becomes True only when av(ik, 13) holds an integer from 1 to 7, and the
                ' same rule applies to av(ik, 14) below. The two flags only choose the wording of
                ' the prompts, not which axis is moved.
                If av(ik, 13) = i Then   'Ascendent tworzy aspekt 13wyz.  14ms.nieb.
                    AscAni = True
                    Exit For
                End If
            Next i
            For i As Byte = 1 To 7
                If av(ik, 14) = i Then
                    MCAni = True
                    Exit For
                End If
            Next i
            ' The orb is the absolute difference of the degrees within each sign, folded so that
            ' it never exceeds 15. For example, a planet at 47.5° (17.5 in its sign) and an
            ' Ascendant at 100° (10 in its sign) give 7.5. An Ascendant at 122° gives 15.5, which
            ' is folded to 14.5.
            nowyasc = Math.Abs(s(ik) - 30 * Int(s(ik) / 30) - s(13) + 30 * Int(s(13) / 30))
            If nowyasc > 15 Then
                nowyasc = 30 - nowyasc
            End If
            nowymc = Math.Abs(s(ik) - 30 * Int(s(ik) / 30) - s(14) + 30 * Int(s(14) / 30))
            If nowymc > 15 Then
                nowymc = 30 - nowymc
            End If

            ' An Ascendant orb of 3° or less sends the flow to monomoiria instead of shifting an
            ' axis. Otherwise the axis with the smaller orb is used, and a tie goes to the
            ' Ascendant.
            If nowyasc <= 3 Then
                da5 = MsgBox("Animodar " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & " tworzy z Ascendentem aspekt w zakresie 3°." & vbCrLf & _
                "Czy chcesz uściślić położenie Ascendentu według monomoirii, uwzględniając pozycje Słońca?", vbYesNo, "Dalsza korekta pozycji Ascendentu")

                If da5 = vbYes Then
                    Call monomoiria()
                    ' The remainder is shown as 30 instead of 0, because the comparison is -1 when
                    ' True. For example s(13) = 60 gives 0 - 30*(-1) = "30°".
                    MsgBox("Pozycje Ascendentu zostanie skorygowana na " & (s(13) Mod 30 - 30 * ((s(13) Mod 30) = 0)).ToString & "° " & Trim(Mid(planetyAnimodar, 10 * da(13) - 9, 10)), vbInformation, "Rektyfikacja horoskopu")
                    Call rektyfikuj("Asc")
                Else
                    MsgBox("Nie uściślono pozycji Ascendentu", vbInformation, "Dalsza korekta pozycji Ascendentu")
                End If
            ElseIf nowyasc <= nowymc Then
                If AscAni = True And MCAni = True Then
                    da5 = MsgBox("Animodar " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & " tworzy z Ascendentem aspekt z orbem " & CInt(nowyasc).ToString & "° i z Medium Coeli aspekt z orbem " & CInt(nowymc).ToString & "°" & vbCrLf & "Czy chcesz rektyfikowac horoskop według biższej osi Ascendentu?", vbYesNo, "Dalsza korekta pozycji Ascendentu")
                ElseIf AscAni = True Then
                    da5 = MsgBox("Animodar " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & " tworzy z Ascendentem aspekt z orbem " & CInt(nowyasc).ToString & "°" & vbCrLf & "Czy chcesz rektyfikowac horoskop według Ascendentu?", vbYesNo, "Dalsza korekta pozycji Ascendentu")
                Else
                    da5 = MsgBox("Czy chcesz rektyfikować horoskop według bliższej osi - Ascendentu, odległego stopniowo od Animodara o " & CInt(nowyasc).ToString & "°", vbYesNo, "Rektyfikacja horoskopu")
                End If

                If da5 = vbYes Then
                    ' Both shifted positions, s(13) minus and plus the orb, are reduced to their
                    ' degree within the sign. Int floors, so -5 gives -5 - (-1)*360 = 355. The
                    ' side that lands within 1° of the planet's degree in its sign wins. For
                    ' example, a planet at 17.5 in its sign and an Ascendant at 100 with orb 7.5
                    ' give 2.5 and 17.5, so s(13) becomes 107.5.
                    zet0 = s(13) - nowyasc
                    zet0 = zet0 - Int(zet0 / 360) * 360
                    zet0 = zet0 - Int(zet0 / 30) * 30

                    zet = s(13) + nowyasc
                    zet = zet - Int(zet / 360) * 360
                    zet = zet - Int(zet / 30) * 30
                    If Math.Abs((s(ik) - 30 * Int(s(ik) / 30) - zet0)) <= 1 Then
                        s(13) = s(13) - nowyasc
                    ElseIf Math.Abs((s(ik) - 30 * Int(s(ik) / 30) - zet)) <= 1 Then
                        s(13) = s(13) + nowyasc
                    Else
                        ' When neither side matches within 1°, s(13) keeps its old value, but it
                        ' is still normalised and rektyfikuj("Asc") is still called.
                        MsgBox("Bład obliczenia Asc", MsgBoxStyle.Critical, "Rektyfikacja horoskopu")
                    End If
                    ' This brings the Ascendant back into 0–360 after the add or subtract, since
                    ' Int floors negative values downward.
                    s(13) = s(13) - 360 * Int(s(13) / 360)
                    Call rektyfikuj("Asc")
                Else
                    MsgBox("Zrezygnowano z rektyfikacji horokopu według Ascendentu", vbInformation, "Rektyfikacja horoskopu")
                End If

            Else
                If AscAni = True And MCAni = True Then
                    da5 = MsgBox("Animodar " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & " tworzy z Ascendentem aspekt z orbem " & CInt(nowyasc).ToString & "° i z Medium Coeli aspekt z orbem " & CInt(nowymc).ToString & "°" & vbCrLf & "Czy chcesz rektyfikowac horoskop według biższej osi Medium Coeli?", vbYesNo, "Dalsza korekta pozycji Ascendentu")
                ElseIf MCAni = True Then
                    da5 = MsgBox("Animodar " & Trim(Mid(planetyy, 7 * ik - 6, 7)) & " tworzy z Medium Coeli aspekt z orbem " & CInt(nowymc).ToString & "°" & vbCrLf & "Czy chcesz rektyfikowac horoskop według Medium Coeli?", vbYesNo, "Dalsza korekta pozycji Ascendentu")
                Else
                    da5 = MsgBox("Czy chcesz rektyfikować horoskop według bliższej osi - Medium Coeli, odległego stopniowo od Animodara o " & CInt(nowymc).ToString & "°", vbYesNo, "Rektyfikacja horoskopu")
                End If

                If da5 = vbYes Then
                    ' The same two-sided search is applied to the MC in s(14). For example, a
                    ' planet at 17.5 in its sign and an MC at 205 (25 in its sign) give orb 7.5,
                    ' so the candidates are 17.5 and 2.5 and s(14) becomes 197.5.
                    zet0 = s(14) - nowymc
                    zet0 = zet0 - Int(zet0 / 360) * 360
                    zet0 = zet0 - Int(zet0 / 30) * 30

                    zet = s(14) + nowymc
                    zet = zet - Int(zet / 360) * 360
                    zet = zet - Int(zet / 30) * 30
                    If Math.Abs((s(ik) - 30 * Int(s(ik) / 30) - zet0)) <= 1 Then
                        s(14) = s(14) - nowymc
                    ElseIf Math.Abs((s(ik) - 30 * Int(s(ik) / 30) - zet)) <= 1 Then
                        s(14) = s(14) + nowymc
                    Else
                        MsgBox("Bład obliczenia MC", MsgBoxStyle.Critical, "Rektyfikacja horoskopu")
                    End If
                    s(14) = s(14) - 360 * Int(s(14) / 360)
                    Call rektyfikuj("MC")
                Else
                    MsgBox("Zrezygnowano z rektyfikacji horokopu według Medium Coeli", vbInformation, "Rektyfikacja horoskopu")
                End If
            End If
        Else ' "Nie znaleziono Animodara"
            ' This path is reached only when every stage left wyrazLong empty. Monomoiria is then
            ' the only correction offered.
            da5 = MsgBox("Nie znaleziono Animodara" & vbCrLf & "Czy chcesz uściślić położenie Ascendentu według monomoirii, uwzględniając pozycje Słońca?", vbYesNo, "Korekta pozycji Ascendentu")
            ' wyraz1 stays empty on this path, so the closing label cannot read "animodar" from
            ' it.
            wyraz1 = Nothing
            If da5 = vbYes Then
                Call monomoiria()
                MsgBox("Pozycje Ascendentu zostanie skorygowana na " & (s(13) Mod 30 - 30 * ((s(13) Mod 30) = 0)).ToString & "° " & Trim(Mid(planetyAnimodar, 10 * da(13) - 9, 10)), vbInformation, "Rektyfikacja horoskopu")
                Call rektyfikuj("Asc")
            Else
                MsgBox("Zrezygnowano z rektyfikacji horokopu", vbInformation, "Rektyfikacja horoskopu")
            End If
        End If

        ' This restores the iDruk(9) value parked before the search and reapplies zmienWladztwo
        ' with it.
        iDruk(9) = iDruk(0)
        zmienWladztwo()

        If orient = True And drukuj = False Then
            ' This undoes the landscape shift applied before Planet, and it clears the recorded
            ' offsets so they agree with the Graphics state.
            graph.ResetTransform()
            bmtx = 0
            bmty = 0
            trans = False

        End If

        ' This runs only when kome1 holds exactly this text. The chart returns to radix mode, and
        ' osoba2 is rebuilt from the current date text. kome2 names the method from wyraz1 and
        ' wyraz2, and keeps its previous value when neither matches. frm1.Refresh then redraws the
        ' form with the new values.
        If kome1 = "horoskop zrektyfikowany" Then
            lw = "r"
            aw = Nothing
            blokspis = False
            horoskop = "radix"
            nieradix = "Radix"
            datybiez()
            osoba2 = databiez

            If wyraz1 = "animodar" And wyraz2 = "monomoiria" Then
                kome2 = "metodą Animodara i Monomoirii"
            ElseIf wyraz1 = "animodar" Then
                kome2 = "metodą Animodara"
            ElseIf wyraz2 = "monomoiria" Then
                kome2 = "metodą Monomoirii"
            End If
            frm1.Refresh()
        End If
    End Sub


End Module
