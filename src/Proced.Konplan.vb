' Searches forward in time for the moment when body k (kszu) reaches an aspect angle to body or
' point l (lszu), or a fixed zodiac degree, then turns the found Julian day into a calendar date
' and reports it. konplan prepares jd through czasgw, computes starting positions, loads the orb
' limits a() and pb(), and measures rsol, the signed distance of k from its target. The Petla loop
' then advances jd, recomputes positions and rsol, and calls konpznak and konpskok until r2
' reaches 5 or 32000 steps pass. A position of 1000 in s() marks a body outside the computable
' time range. Apart from i, jdpoz, pl1 and pl2, all state lives outside the method and is shared
' with the routines it calls.
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Partial Module Proced
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''  Obliczanie pozycji planetarnych  '''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Sub konplan(ByVal parametr As String)

        ' parametr only decides how the start time is prepared. "konplahor" keeps jd as it is. Any
        ' other unlisted value, including an empty string, first resets ekon and ebad to 1.
        Select Case parametr
            Case "konplabis"
                ' jpocz takes the starting jd only while ekon is 1. At the end ekon is set to 3,
                ' so a later "konplabis" call keeps the earlier start.
                If ekon = 1 Then jpocz = jd
                czasgw()  'zmiana wartości czasu uniwersalnego aby szukać w przybliżeniu pozycji
            Case "konplaelekt"
                czasgw()  'zmiana wartości czasu uniwersalnego aby szukać w przybliżeniu pozycji
            Case "konplahor"
                'program pracuje
            Case Else
                ' ebad multiplies every step (det = ebad * det, and jd + ebad on restart), so 1
                ' here makes a forward search in whole days.
                ekon = 1
                ebad = 1
                If ekon = 1 Then jpocz = jd
                czasgw()  'zmiana wartości czasu uniwersalnego aby szukać w przybliżeniu pozycji
        End Select

' Re-entry point for the krysztaly branches at the end. They move jd by ebad and jump back here,
' skipping czasgw and the parametr setup.
herschel:
        Dim i As Integer
        esol = 0
        If bw = "Leonowe" And horoskop <> "nakshatry" Then
            ' 2451545.0 is the Julian day of the J2000.0 epoch, so v counts days and tn Julian
            ' centuries of 36525 days from it. In this mode only slonce and ksiezyc run, with ipoz
            ' 1 and 2, which matches the two orb entries loaded further down.
            v = jd - 2451545.0 'v=dzień gregorianskich obserwacji astronom.
            tn = v / 36525 'tn=stulecie juliańskich obserwacji astronomicznych
            ipoz = 1 : slonce()
            ipoz = 2 : ksiezyc()
            If ved = True Then
                ayanamsa()   'korekta o ayanamsę
                s(1) = s(1) - aya
                ' Brings the sidereal value back into 0..360. Example: s(1)=10, aya=24 gives -14,
                ' Int(-14/360) = -1, so -14 + 360 = 346.
                s(1) = s(1) - 360 * Int(s(1) / 360)
                s(2) = s(2) - aya
                s(2) = s(2) - 360 * Int(s(2) / 360)
            End If
        ElseIf Right(horoskop, 6) = "ariusz" Or (lw = "t" And (horoskop = "doradixu" And kszu > 2 Or Left(horoskop, 7) = "szukAsp" Or horoskop = "persona")) Or (lw = "f" And aw = "5") Or horoskop = "progrPryFie" Then
            pozycje2(kszu, 0)
        ElseIf lw = "f" And aw = "4" Then
            pozycje2(kszu, lszu)
        Else
            pozycje("") 'obliczane są pozycje planetarne i zapisywane są w formacie DMS (stopień-minuta-sekunda
        End If
        ' jdpoz is the base of every step. The loop sets jd = jdpoz + det and then jdpoz = jd, so
        ' steps accumulate from the starting jd.
        Dim jdpoz As Double = jd

        det = 0
        'obliczanie aspektów
        k = kszu : l = lszu
        ' pewu marks which of the 18 bodies take part. k always does; l joins only in the lw "f",
        ' aw "4" pair search.
        For i = 1 To 18 : pewu(i) = False : Next
        pewu(k) = True
        If lw = "f" And aw = "4" Then
            pewu(l) = True
            ' k and l are passed to swapShort when k > l, except when l is 1 and k is below 5.
            If k > l And Not (l = 1 And k < 5) Then Call swapShort(k, l)
        End If

        Dim pl1 As String, pl2 As String
        ' When both bodies of a pair are out of range before the search starts, one message names
        ' both. The method then leaves before any step is taken.
        If ((lw = "f" And aw = "4") Or horoskop = "krysztaly") And s(k) = 1000 And s(l) = 1000 And l <> k Then
            If k = 11 Then
                pl1 = "Plutona"
            ElseIf k = 17 Then
                pl1 = "Chirona"
            Else
                ' planetyy holds names in 7-character slots: body k uses characters 7k-6 to 7k,
                ' e.g. k=3 reads characters 15..21. Bodies 11 and 17 get fixed names instead.
                pl1 = Trim(Mid(planetyy, 7 * k - 6, 7))
            End If

            If l = 11 Then
                pl2 = "Plutona"
            ElseIf l = 17 Then
                pl2 = "Chirona"
            Else
                pl2 = Trim(Mid(planetyy, 7 * l - 6, 7))
            End If
            MsgBox("Czasowy zakres obliczeń przekroczony przez " & pl1 & " i " & pl2, MsgBoxStyle.Exclamation, "Zakres czasowy obliczeń pozycji planetarnych")
            ' In the lw "f" search modes frmSzukanie is shown again before leaving. Here gFlag is
            ' left unchanged.
            If lw = "f" And aw = "4" And horoskop <> "krysztaly" And bw <> "Leonowe" Then frmSzukanie.Show() : Exit Sub

            If lw = "f" And aw = "5" Then frmSzukanie.Show() : Exit Sub

            ' VB's True is -1, so CByte(-(condition)) gives gFlag 1 for "krysztaly" and 0
            ' otherwise.
            gFlag = CByte(-(horoskop = "krysztaly")) : Exit Sub
        End If

        ' A single out-of-range k stops the search with a message. The lw "f" modes clear gFlag;
        ' the rest set it as above.
        If s(k) = 1000 Then
            If k = 11 Then
                pl1 = "Plutona"
            ElseIf k = 17 Then
                pl1 = "Chirona"
            Else
                pl1 = Trim(Mid(planetyy, 7 * k - 6, 7))
            End If
            MsgBox("Czasowy zakres obliczeń przekroczony przez " & pl1, MsgBoxStyle.Exclamation, "Zakres czasowy obliczeń pozycji planetarnych")
            If lw = "f" And aw = "4" And horoskop <> "krysztaly" Then
                gFlag = 0
                Exit Sub
            ElseIf lw = "f" And aw = "5" Then
                gFlag = 0 : Exit Sub
            End If
            gFlag = CByte(-(horoskop = "krysztaly"))
            Exit Sub
        ElseIf (lw = "f" And aw = "4") Or horoskop = "krysztaly" Then
            ' l is checked only where it is a second moving body, in the lw "f", aw "4" pair
            ' search or "krysztaly".
            If s(l) = 1000 Then
                If l = 11 Then
                    pl2 = "Plutona"
                ElseIf l = 17 Then
                    pl2 = "Chirona"
                Else
                    pl2 = Trim(Mid(planetyy, 7 * l - 6, 7))
                End If
                MsgBox("Czasowy zakres obliczeń przekroczony przez " & pl2, MsgBoxStyle.Exclamation, "Zakres czasowy obliczeń pozycji planetarnych")
                If lw = "f" And aw = "4" And horoskop <> "krysztaly" Then
                    gFlag = 0
                    Exit Sub
                ElseIf lw = "f" And aw = "5" Then
                    gFlag = 0 : Exit Sub
                End If
                gFlag = CByte(-(horoskop = "krysztaly"))
                Exit Sub
            End If
        End If

        ' CShort(True) is -1, so the bound is 18 normally and 2 for "Leonowe". a(i) comes from
        ' 2-character slots of pasa and pb(i) from 4-character slots of pasb; for i=3 these are
        ' characters 5-6 and 9-12. CShort fails on a non-numeric slot, while Val reads only the
        ' leading number.
        For i = 1 To 18 + 16 * CShort(bw = "Leonowe")
            'bieżące wartości granic orbów aspektowych dla badanych par planet:
            a(i) = CShort(Mid(pasa, 2 * i - 1, 2))
            pb(i) = Val(Mid(pasb, 4 * i - 3, 4))
        Next

        ' For a pair of bodies the orbs add up, e.g. a(k)=8 and a(l)=6 give a limit of 14 stored
        ' in a(k).
        If (lw = "f" And aw = "4") Or horoskop = "aspekty" Or horoskop = "progrPryFie" Then
            a(k) = a(k) + a(l) : pb(k) = pb(k) + pb(l)
        End If

        ' With aw "5" the target is a fixed degree: the start of sign l, 30*(l-1), so l=3 gives
        ' 60. With "anelek", nr 2 uses the last degree of the sign (l=3 gives 89), and elekrok 4
        ' with l=1 uses 195. "Leonowe" keeps whatever sl already holds.
        If aw = "5" Then
            If s(k) = 1000 Then Exit Sub

            If lw = "f" Then
                If bw = "anelek" And elekrok = 4 And l = 1 Then
                    sl = 195
                ElseIf bw = "anelek" And nr = 2 Then
                    sl = 30 * (l - 1) + 29
                ElseIf bw <> "Leonowe" Then
                    sl = 30 * (l - 1)
                End If

                ' rsol is the signed distance of k past the target. Normalizing it further down
                ' maps it into -180..180.
                rsol = s(k) - sl : znaczek = " "

            ElseIf lw = "t" Then
                'partie : radixowy Asc uczestniczy wyłącznie w relacji symetrycznej
                If ld = 1 Or ld = 7 Then
                    sl = xA(l) - 30 * (ld - 1)      'linia nr 7
                    rsol = s(k) - sl : znaczek = " "
                ElseIf ld < 8 Then
                    sl = xA(l) - 30 * (ld - 1)      'linia nr 7 , linia nr 8
                    sp = xA(l) + 30 * (ld - 1) 'linia nr 18, linia nr 19
                    ' These branches produce two candidate targets, sl and sp, and leave rsol to
                    ' BadajAspektySymetryczne1. They do not assign rsol themselves.
                    BadajAspektySymetryczne1()
                ElseIf ld < 12 Then
                    sl = xA(l) - 36 * (ld - 7)      'linia nr 9
                    sp = xA(l) + 36 * (ld - 7) 'linia nr 20
                    BadajAspektySymetryczne1()
                ElseIf ld = 12 Then
                    sl = xA(l) - 51.5               'linia nr 10
                    sp = xA(l) + 51.5 'linia nr 21
                    BadajAspektySymetryczne1()
                ElseIf ld = 13 Then
                    sl = xA(l) - 45                 'linia nr 11
                    sp = xA(l) + 45 'linia nr 22
                    BadajAspektySymetryczne1()
                ElseIf ld = 14 Then
                    sl = xA(l) - 40                 'linia nr 12
                    sp = xA(l) + 40 'linia nr 23
                    BadajAspektySymetryczne1()
                ElseIf ld = 15 Then
                    sl = xA(l) - 135                'linia nr 24
                    sp = xA(l) + 135
                    BadajAspektySymetryczne1()
                End If
            End If
        ElseIf aw = "4" Or horoskop = "progrPryFie" Then
            ' ld 1 and 7 (conjunction and opposition) have only one target angle, so no choice
            ' between sl and sp is needed.
            If ld = 1 Or ld = 7 Then         'lewa polowa tabeli dynamicznej oraz Asc czy DS
                'nie ma aspektow podwojnych, wiec nie trzeba branej planety wybierac wg aspektow

                If lw = "f" Then
                    If s(l) = 1000 Then Exit Sub
                    If horoskop = "horarna" Then
                        ' Booleans count as -1 and 0 in arithmetic. (nr=2)-(nr=1) is 1 for nr 1,
                        ' so sl is lowered by półorb; it is -1 for nr 2, so sl is raised; any
                        ' other nr leaves sl unshifted. For example, s(l)=100, ld=4, półorb=1 and
                        ' nr=1 give sl = 100 - 90 - 1 = 9.
                        sl = s(l) - 30 * (ld - 1) - półorb * ((nr = 2) - (nr = 1)) 'lewa polowa, linie nr 4,5,6
                    ElseIf horoskop = "wieleplanet" Then
                        sl = s(l) - 30 * (ld - 1) - orb * ((nr = 2) - (nr = 1)) 'aspekty inwersyjne
                    Else
                        ' The orb shift applies only for "anelek" with elekrok 2, 5 or above 9.
                        ' Then the product of -1 and ((nr=1)-(nr=2)) lowers sl by orb for nr 1 and
                        ' raises it for nr 2; otherwise the product is 0.
                        sl = s(l) - 30 * (ld - 1) - orb * (bw = "anelek" And (elekrok = 2 Or elekrok = 5 Or elekrok > 9)) * ((nr = 1) - (nr = 2))
                    End If
                ElseIf lw = "t" Or horoskop = "progrPryFie" Then      'lewa polowa, linie nr 4,5,6
                    ' Here the target is built from sA(l) rather than s(l), and no orb shift is
                    ' applied.
                    sl = sA(l) - 30 * (ld - 1)
                End If
                If s(k) = 1000 Then Exit Sub  'tabela dynamiczna konczy sie na znaku Ryby
                rsol = s(k) - sl : znaczek = " "
            Else
                If lw = "f" Then
                    ' An out-of-range l here leaves through wyjdi, with no message and no change
                    ' to gFlag.
                    If s(l) = 1000 Then GoTo wyjdi   'tabela dynamicznej konczy sie na znaku Ryby
                    If horoskop = "horarna" Then
                        sl = s(l) - 30 * (ld - 1) - półorb * ((nr = 2) - (nr = 1)) 'linie nr 4,5,6
                        sp = s(l) + 30 * (ld - 1) - półorb * ((nr = 2) - (nr = 1)) 'linie nr 7,8,9
                    ElseIf horoskop = "wieleplanet" Then
                        'aspekty inwersyjne
                        If ld < 8 Then
                            sl = s(l) - 30 * (ld - 1)                                     'linie nr 4,5,6
                            sp = s(l) + 30 * (ld - 1)                                     'linie nr 7,8,9
                        ElseIf ld < 12 Then
                            sl = s(l) - 36 * (ld - 7)                                     'aspekty nieinwersyjne
                            sp = s(l) + 36 * (ld - 7)                                     'aspekty nieinwersyjne
                        ElseIf ld = 12 Then
                            sl = s(l) - 51.5                                              'aspekty nieinwersyjne
                            sp = s(l) + 51.5                                              'aspekty nieinwersyjne
                        ElseIf ld = 13 Then
                            sl = s(l) - 45                                                'aspekty nieinwersyjne
                            sp = s(l) + 45                                                'aspekty nieinwersyjne
                        ElseIf ld = 14 Then
                            sl = s(l) - 40                                                'aspekty nieinwersyjne
                            sp = s(l) + 40                                                'aspekty nieinwersyjne
                        ElseIf ld = 15 Then
                            sl = s(l) - 135                                               'aspekty nieinwersyjne
                            sp = s(l) + 135                                               'aspekty nieinwersyjne
                        End If
                        'aspekty inwersyjne
                        sl = sl - orb * ((nr = 2) - (nr = 1))           'linie nr 4,5,6
                        sp = sp - orb * ((nr = 2) - (nr = 1))           'linie nr 7,8,9
                    Else
                        ' Outside "horarna" and "wieleplanet", only the 30-degree family (ld below
                        ' 8) gets the orb shift.
                        If ld < 8 Then
                            sl = s(l) - 30 * (ld - 1) - orb * (bw = "anelek" And (elekrok = 2 Or elekrok = 5 Or elekrok > 9)) * ((nr = 1) - (nr = 2)) 'linie nr 4,5,6
                            sp = s(l) + 30 * (ld - 1) - orb * (bw = "anelek" And (elekrok = 2 Or elekrok = 5 Or elekrok > 9)) * ((nr = 1) - (nr = 2)) 'linie nr 7,8,9
                        ElseIf ld < 12 Then
                            sl = s(l) - 36 * (ld - 7)                                     'linia nr 10
                            sp = s(l) + 36 * (ld - 7)                                     'linia nr 11
                        ElseIf ld = 12 Then
                            sl = s(l) - 51.5                                              'linia nr 12
                            sp = s(l) + 51.5                                              'linia nr 13
                        ElseIf ld = 13 Then
                            sl = s(l) - 45                                                'linia nr 14
                            sp = s(l) + 45                                                'linia nr 15
                        ElseIf ld = 14 Then
                            sl = s(l) - 40                                                'linia nr 16
                            sp = s(l) + 40                                                'linia nr 17
                        ElseIf ld = 15 Then
                            sl = s(l) - 135                                               'linia nr 18
                            sp = s(l) + 135                                               'linia nr 19
                        End If

                    End If
                ElseIf lw = "t" Then
                    If ld < 8 Then
                        sl = sA(l) - 30 * (ld - 1)  'linie nr 4,5,6
                        sp = sA(l) + 30 * (ld - 1) 'linie nr 7,8,9
                    ElseIf ld < 12 Then
                        sl = sA(l) - 36 * (ld - 7)  'linie nr 10,11
                        sp = sA(l) + 36 * (ld - 7) 'linie nr 12
                    ElseIf ld = 12 Then
                        sl = sA(l) - 51.5           'linie nr 12
                        sp = sA(l) + 51.5           'linie nr 13
                    ElseIf ld = 13 Then
                        sl = sA(l) - 45             'linie nr 14
                        sp = sA(l) + 45             'linie nr 15
                    ElseIf ld = 14 Then
                        sl = sA(l) - 40             'linie nr 16
                        sp = sA(l) + 40             'linie nr 17
                    ElseIf ld = 15 Then
                        sl = sA(l) - 135             'linie nr 18
                        sp = sA(l) + 135             'linie nr 19
                    End If
                End If
                If s(k) = 1000 Then Exit Sub
                ' Before the loop, BadajAspektySymetryczne1 is used. The loop uses
                ' BadajAspektySymetryczne2 at the same point.
                BadajAspektySymetryczne1()
            End If
        End If

        ' Maps rsol into -180..180. For example, -190 becomes 170 in the first step, and 200 stays
        ' 200 and then becomes -160.
        rsol = rsol - 360 * Int(rsol / 360)
        If Math.Abs(rsol) > 180 Then rsol = rsol - 360 * Math.Sign(rsol)

        ' epas is 1 when k is already inside the orb a(k). Bodies 1 and 2 may also qualify through
        ' the limit pb(k).
        If (Math.Abs(rsol) < a(k)) Or (k < 3 And Math.Abs(rsol) < pb(k)) Then epas = 1 Else epas = 0

        enp = CShort(Math.Sign(rsol))

        ' ustalanie wartości względnego dobowego ruchu k-tej planety
        If lw = "t" Or aw = "5" Or horoskop = "progrPryFie" Then
            ' sf scales the step by the body's motion factor sef. With sef(k)=1, sf is 1.01456.
            sf = 1.01456 * sef(k)
        ElseIf aw = "4" And k <> l Then
            ' For two moving bodies the relative factor is sef(l)*sef(k)/|sef(l)-sef(k)|. For
            ' example, sef(k)=13 and sef(l)=1 give 1.01456*13/12, about 1.099.
            sf = 1.01456 * sef(l) * sef(k) / Math.Abs(sef(l) - sef(k))
        End If
        ' And binds tighter than Or, so st is 0.3 for k from 3 to 12 or k=17, and 0.6 for the rest
        ' (e.g. k=1 or 13).
        st = 0.6 + 0.3 * CShort(k > 2 And k < 13 Or k = 17)
        'wybór wielkości skoku det - lepsze osiąganie granicy wąskiego orbu
        If (Math.Abs(rsol) > a(k)) Then
            det = CInt(Math.Abs(rsol) * sf * st * 0.5)
            det = ebad * det
            If det = 0 Then det = ebad
        Else
            det = ebad
        End If
        ' r1 keeps the distance from the previous evaluation and is refreshed at the end of each
        ' pass.
        r1 = rsol 'bieżąca wartość odległości l-tej planety od aspektu k-tej
        'pętla szukania bieżącej daty, przy której wystąpi aspekt
        esol = 0 : zm = 0                 'wyzerowanie zmiennych (zm - zmiana w poprzednim kroku
        ' After this point r2 is not changed in this method. The switch to minute steps (r2 >= 3)
        ' and the loop exit (r2 >= 5) therefore depend on the routines called inside the loop.
        r2 = 0                        'wyzerowanie zmiennych
Petla:
        'testowanie warunków, przy których poszukiwanie jest bezcelowe
        If r2 < 3 Then jd = jdpoz + det Else jd = jdpoz + det / 1440 'skok, refrakcja
        jdpoz = jd
        esol = esol + 1
        ' esol caps the search at 32000 position evaluations. Past that, the method leaves with a
        ' message and reports no date.
        If esol > 32000 Then MsgBox("Przekroczona ilość obliczeń pozycji planetarnych", MsgBoxStyle.Exclamation, "Ilość kroków obliczeń pozycji planetarnych") : Exit Sub
        If bw <> "anelek" And bw <> "Leonowe" Then
            If horoskop = "horarna" Then
                ' Horary searches leave quietly once jd strays more than a day outside jdpam..jd3,
                ' or outside the fixed Julian-day bounds.
                If jd < jdpam - 1 Or jd > jd3 + 1 Or jd < 2407715.5 Or jd > 2488068.0 Then GoTo wyjdi
            End If
        End If
        If bw = "Leonowe" And Left(horoskop, 4) <> "Leon" And horoskop <> "nakshatry" Then
            v = jd - 2451545.0 'v=dzień gregorianskich obserwacji astronom.
            tn = v / 36525 'tn=stulecie juliańskich obserwacji astronomicznych
            ipoz = 1 : slonce()
            ipoz = 2 : ksiezyc()
        ElseIf Right(horoskop, 6) = "ariusz" Or Left(horoskop, 7) = "szukAsp" Or horoskop = "persona" Or horoskop = "ingresy" Or (lw = "t" And horoskop = "doradixu" And kszu > 2) Or (lw = "f" And aw = "5") Or horoskop = "progrPryFie" Then
            pozycje2(kszu, 0)
        ElseIf lw = "f" And aw = "4" Then
            pozycje2(kszu, lszu)
        Else
            pozycje("pozy")
        End If
        ' Inside the loop, "anelek" searches leave through wyjdi without a message when a body
        ' runs out of range.
        If ((lw = "f" And aw = "4") Or horoskop = "krysztaly") And s(k) = 1000 And s(l) = 1000 And l <> k Then
            If bw = "anelek" Then GoTo wyjdi
            If k = 11 Then
                pl1 = "Plutona"
            ElseIf k = 17 Then
                pl1 = "Chirona"
            Else
                pl1 = Trim(Mid(planetyy, 7 * k - 6, 7))
            End If

            If l = 11 Then
                pl2 = "Plutona"
            ElseIf l = 17 Then
                pl2 = "Chirona"
            Else
                pl2 = Trim(Mid(planetyy, 7 * l - 6, 7))
            End If
            MsgBox("Czasowy zakres obliczeń przekroczony przez " & pl1 & " i " & pl2, MsgBoxStyle.Exclamation, "Zakres czasowy obliczeń pozycji planetarnych")
            If lw = "f" And aw = "4" And horoskop <> "krysztaly" Then
                gFlag = 0 : Exit Sub
            ElseIf lw = "f" And aw = "5" Then
                gFlag = 0 : Exit Sub
            End If
            gFlag = CByte(-(horoskop = "krysztaly")) : Exit Sub

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ElseIf s(k) = 1000 Then
            ' By De Morgan this jumps out silently when bw is "anelek" or horoskop is "horarna".
            ' Every other case reports the body first.
            If Not ((bw <> "anelek") And (horoskop <> "horarna")) Then GoTo wyjdi
            ' tabela dynamiczna konczy sie na znaku Ryby
            If k = 11 Then
                pl1 = "Plutona"
            ElseIf k = 17 Then
                pl1 = "Chirona"
            Else
                pl1 = Trim(Mid(planetyy, 7 * k - 6, 7))
            End If
            MsgBox("Czasowy zakres obliczeń przekroczony przez " & pl1, MsgBoxStyle.Exclamation, "Zakres czasowy obliczeń pozycji planetarnych")
            If lw = "f" And aw = "4" And horoskop <> "krysztaly" Then
                gFlag = 0 : Exit Sub
            ElseIf lw = "f" And aw = "5" Then
                gFlag = 0 : Exit Sub
            End If
            gFlag = CByte(-(horoskop = "krysztaly")) : Exit Sub
        ElseIf ((lw = "f" And aw = "4") Or horoskop = "krysztaly") And s(l) = 1000 Then
            'tabela dynamiczna konczy sie na znaku Ryby
            If bw = "anelek" Then GoTo wyjdi
            If l = 11 Then
                pl2 = "Plutona"
            ElseIf l = 17 Then
                pl2 = "Chirona"
            Else
                pl2 = Trim(Mid(planetyy, 7 * l - 6, 7))
            End If
            MsgBox("Czasowy zakres obliczeń przekroczony przez " & pl2, MsgBoxStyle.Exclamation, "Zakres czasowy obliczeń pozycji planetarnych")
            If lw = "f" And aw = "4" And horoskop <> "krysztaly" Then
                gFlag = 0 : Exit Sub
            ElseIf lw = "f" And aw = "5" Then
                gFlag = 0 : Exit Sub
            End If
            gFlag = CByte(-(horoskop = "krysztaly"))
            Exit Sub

        ElseIf aw = "4" Or horoskop = "progrPryFie" Then
            ' For lw "t" and "progrPryFie", the single target sl built before the loop is kept
            ' unchanged here.
            If ld = 1 Or ld = 7 Then
                'lewa polowa tabeli dynamicznej oraz Asc czy DS, nie ma aspektow podwojnych, wiec nie trzeba branej planety wybierac wg aspektow

                If lw = "f" Then
                    If s(l) = 1000 Then GoTo wyjdi
                    If horoskop = "horarna" Then
                        sl = s(l) - 30 * (ld - 1) - półorb * ((nr = 2) - (nr = 1))  'lewa polowa tab dynamicznej, linie nr 4,5,6
                    ElseIf horoskop = "wieleplanet" Then
                        sl = s(l) - 30 * (ld - 1) - orb * ((nr = 2) - (nr = 1)) 'orb swinosci
                    Else
                        sl = s(l) - 30 * (ld - 1) - orb * (bw = "anelek" And (elekrok = 2 Or elekrok = 5 Or elekrok > 9)) * ((nr = 1) - (nr = 2)) 'orb swinosci
                    End If
                End If
                If s(k) = 1000 Then GoTo wyjdi     'tabela dynamiczna konczy sie na znaku Ryby
                rsol = s(k) - sl : znaczek = " "
            Else
                If lw = "f" Then
                    If s(l) = 1000 Then GoTo wyjdi  'tabela dynamiczna konczy sie na znaku Ryby
                    If horoskop = "horarna" Then
                        sl = s(l) - 30 * (ld - 1) - półorb * ((nr = 2) - (nr = 1)) 'linie nr 4,5,6
                        sp = s(l) + 30 * (ld - 1) - półorb * ((nr = 2) - (nr = 1)) 'linie nr 7,8,9
                    ElseIf horoskop = "wieleplanet" Then
                        If ld < 8 Then
                            sl = s(l) - 30 * (ld - 1)                                     'linie nr 4,5,6
                            sp = s(l) + 30 * (ld - 1)                                     'linie nr 7,8,9
                        ElseIf ld < 12 Then
                            sl = s(l) - 36 * (ld - 7)                                     'linia nr 10
                            sp = s(l) + 36 * (ld - 7)                                     'linia nr 11
                        ElseIf ld = 12 Then
                            sl = s(l) - 51.5                                              'linia nr 12
                            sp = s(l) + 51.5                                              'linia nr 13
                        ElseIf ld = 13 Then
                            sl = s(l) - 45                                                'linia nr 14
                            sp = s(l) + 45                                                'linia nr 15
                        ElseIf ld = 14 Then
                            sl = s(l) - 40                                                'linia nr 16
                            sp = s(l) + 40                                                'linia nr 17
                        ElseIf ld = 15 Then
                            sl = s(l) - 135                                               'linia nr 18
                            sp = s(l) + 135                                               'linia nr 19
                        End If
                        sl = sl - orb * ((nr = 2) - (nr = 1))
                        sp = sp - orb * ((nr = 2) - (nr = 1))
                    Else
                        If ld < 8 Then
                            sl = s(l) - 30 * (ld - 1) - orb * (bw = "anelek" And (elekrok = 2 Or elekrok = 5 Or elekrok > 9)) * ((nr = 1) - (nr = 2)) 'linie nr 4,5,6
                            sp = s(l) + 30 * (ld - 1) - orb * (bw = "anelek" And (elekrok = 2 Or elekrok = 5 Or elekrok > 9)) * ((nr = 1) - (nr = 2)) 'linie nr 7,8,9
                        ElseIf ld < 12 Then
                            sl = s(l) - 36 * (ld - 7)                                     'linia nr 10
                            sp = s(l) + 36 * (ld - 7)                                     'linia nr 11
                        ElseIf ld = 12 Then
                            sl = s(l) - 51.5                                              'linia nr 12
                            sp = s(l) + 51.5                                              'linia nr 13
                        ElseIf ld = 13 Then
                            sl = s(l) - 45                                                'linia nr 14
                            sp = s(l) + 45                                                'linia nr 15
                        ElseIf ld = 14 Then
                            sl = s(l) - 40                                                'linia nr 16
                            sp = s(l) + 40                                                'linia nr 17
                        ElseIf ld = 15 Then
                            sl = s(l) - 135                                               'linia nr 18
                            sp = s(l) + 135                                               'linia nr 19
                        End If
                    End If
                ElseIf lw = "t" And Left(horoskop, 9) = "krysztaly" Then
                    If ld < 8 Then
                        sl = sA(l) - 30 * (ld - 1)
                        sp = sA(l) + 30 * (ld - 1)
                    ElseIf ld < 12 Then
                        sl = sA(l) - 36 * (ld - 7)
                        sp = sA(l) + 36 * (ld - 7)
                    ElseIf ld = 12 Then
                        sl = sA(l) - 51.5
                        sp = sA(l) + 51.5
                    ElseIf ld = 13 Then
                        sl = sA(l) - 45
                        sp = sA(l) + 45
                    ElseIf ld = 14 Then
                        sl = sA(l) - 40
                        sp = sA(l) + 40
                    ElseIf ld = 15 Then
                        sl = sA(l) - 135
                        sp = sA(l) + 135
                    End If
                End If
                If s(k) = 1000 Then GoTo wyjdi
                BadajAspektySymetryczne2()
            End If
        ElseIf aw = "5" Then

            If s(k) = 1000 Then GoTo wyjdi

            ' For aw "5" the target sl was fixed before the loop, so only s(k) moves.
            If lw = "f" Or ld = 1 Or ld = 7 Then
                rsol = s(k) - sl : znaczek = " "
            ElseIf lw = "t" Then
                BadajAspektySymetryczne2()
            End If

        End If

dalej99: rsol = rsol - 360 * Int(rsol / 360)
        If Math.Abs(rsol) > 180 Then rsol = rsol - 360 * Math.Sign(rsol)

' konpznak and konpskok are called with the new rsol after every step. Afterwards r1 takes rsol,
' so the next pass can compare against it.
dalej7: konpznak()
        konpskok()
        If r2 >= 5 Then GoTo dalej17 Else r1 = rsol
        GoTo Petla
' "wieleplanet" ends here. It reports only through datakal(2) and datybiez, with none of the
' calendar conversion below.
dalej17: If horoskop = "wieleplanet" Then
            datakal(2) : datybiez()
            nr = nr
            databiez = databiez
            Exit Sub
        ElseIf horoskop = "nakshatry" Then
            pozycje2(kszu, 0)
        Else
            pozycje("")
        End If
        ' Final positions are recomputed at the found jd before dete runs.
        dete()
        ' Converts jd to a calendar date, using the Gregorian correction from jd 2299161.0 on and
        ' the Julian calendar before. Example: jd 2451545.0 gives x1 = 9811839, y1 = 1532, d = 1,
        ' m = 12 and then 1, y = 6715 - 4716 + 1 = 2000, i.e. 1 January 2000.
        If jd >= 2299161.0 Then
            x1 = 4 * (jd + Int(3 * Int((jd + 68569) / 36524.25) / 4) - 38 + 1401) + 3
        Else
            x1 = 4 * (jd + 1401) + 3
        End If
        y1 = 5 * Int((x1 - 1461 * Int(x1 / 1461)) / 4) + 2
        d = CInt(Int((y1 - 153 * Int(y1 / 153)) / 5) + 1)
        m = CInt(Int(y1 / 153) + 2)
        m = CInt(m - 12 * Int(m / 12) + 1)
        y = CInt(Int(x1 / 1461) - 4716 + Int((14 - m) / 12))   'rok - data kalendarzowa

        ' CShort(True) is -1, so datakal receives 5 for "nakshatry" or "syzygia" and 4 otherwise.
        datakal(4 - CShort(horoskop = "nakshatry" Or horoskop = "syzygia"))
        ' ekon 3 stops a later "konplabis" call from overwriting jpocz.
        ekon = 3
        ' These modes take the date from y, m, d and the other fields and leave here without
        ' updating the menu.
        If bw = "anelek" Or bw = "Leonowe" Or (horoskop = "horarna" Or horoskop = "progrPryFie" Or horoskop = "syzygia") Then
            y = y : m = m : d = d : g = g : f = f : skd = skd : sc = sc
            Exit Sub
        End If

        If horoskop = "krysztalyPla" Or horoskop = "krysztalyDom" Then
            datybiezInfo() 'datybiezInfo() powoduje, że na konsoli wyświetlane są wszystkie planety i domy, zamiast ostatniej z nich, tak jak opus datybiez(), ale my to zmieniliśmy
            ' While ka(kszu) is 1, retro is off and the year has not passed yk, the search
            ' restarts one ebad step after the found moment. Each hit is shown with an "R " prefix
            ' on the way.
            If ka(kszu) = 1 And retro = False And y <= yk Then
                jd = jd + ebad
                frmAstrolog.mnuCzas.Text = "R " & databiez
                frmAstrolog.menuForm.Refresh()  'frmAstrolog.Refresh() powoduje, że program się zawiesza, a Z menuForm się nie zawiesza; element menu "frmAstrolog.mnuCzas" nie jest formą typu Form, przez co nie ma metody refresh(), dlatego dajemy go do menuForm
                GoTo herschel
            Else
                If ka(kszu) = 1 Then
                    frmAstrolog.mnuCzas.Text = "R " & databiez
                Else
                    frmAstrolog.mnuCzas.Text = databiez
                End If
                frmAstrolog.menuForm.Refresh()
                Exit Sub
            End If
        ElseIf horoskop = "krysztaly" Or horoskop = "krysztalyIng" Then '3.08.2018
            datybiezInfo() 'datybiezInfo() powoduje, że na konsoli wyświetlane są wszystkie planety i domy, zamiast ostatniej z nich, tak jak opus datybiez(), ale my to zmieniliśmy
            ' Besides kszu, the "krysztaly" mode also checks ka(lszu). A hit on either one
            ' restarts the search while y <= yk.
            If (Not retro And ((Left(horoskop, 9) = "krysztaly" And ka(kszu) = 1) Or (horoskop = "krysztaly" And ka(lszu) = 1))) Then
                If y <= yk Then
                    jd = jd + ebad
                    frmAstrolog.mnuCzas.Text = "R " & databiez
                    frmAstrolog.menuForm.Refresh()
                    GoTo herschel
                End If
            End If
            If ((Left(horoskop, 9) = "krysztaly" And ka(kszu) = 1) Or (horoskop = "krysztaly" And ka(lszu) = 1)) Then frmAstrolog.mnuCzas.Text = "R " & databiez Else frmAstrolog.mnuCzas.Text = databiez
            frmAstrolog.menuForm.Refresh()
            Exit Sub
        Else
            zmiana = "h"
            ' zmiana is set to "h" before SprawdzStrefe(1) is called.
            Call SprawdzStrefe(1)     '1 - czas lokalny, czyli od Jd = 2299160.5 (15.10.1582)
            If horoskop = "planetariusz" Then
                typ = 1
            ElseIf lw = "t" And horoskop = "doradixu" Or Left(horoskop, 7) = "szukAsp" Then
                datybiez() : osoba2 = databiez : typ = 2
            Else
                datybiez() : osoba2 = databiez : typ = 1
            End If
        End If

        ' kszu, lszu and ld are saved in kpam, lpam and ldpam before wspolrzgeogr is called.
        ' SprawdzDzienTygodnia then works on the converted d, m and y.
        kpam = kszu : lpam = lszu : ldpam = ld : Call wspolrzgeogr()
        forma = forma
        SprawdzDzienTygodnia(d, m, y)
' Jumps to this label leave without converting a date, without setting gFlag and without updating
' the menu text.
wyjdi:
    End Sub

End Module
