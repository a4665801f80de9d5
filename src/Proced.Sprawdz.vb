' Checking routines that share module-level state instead of returning values: callers set fields
' such as l1, l2, k2, lk, ik, wyraz3, kom or ptw before the call, then read results such as dt,
' skok, skik, wspx, Byl, Akcept or c afterwards. One routine gets the weekday of a date from its
' Julian Day. Two space overlapping symbols along a horizontal row by shrinking a width or
' shifting a position. The others clean the file-name part of a message, count the enabled display
' flags, check stored city coordinates against a country's bounds, and confirm a mutually linked
' pair of receptions.
Partial Module Proced
    Public Sub SprawdzDzienTygodnia(ByVal par1 As Integer, ByVal par2 As Integer, ByVal par3 As Integer) 'Sub używany do obliczania numeru dnia w tygodniu
        Dim A As Integer, b As Integer, y1 As Double
        Dim d As Integer = par1
        Dim m As Integer = par2
        Dim r As Integer = par3
        'korekta do kalendarza gregorianskiego
        If r = 1582 And m = 10 And d = 5 Then
            d = 15
        ElseIf r = 1582 And m = 10 And d = 14 Then
            d = 4
        End If
        'przygotowanie dla kalendarza gregorianskiego
        If r > 1582 Or r = 1582 And m > 10 Or r = 1582 And m = 10 And d > 14 Then
            ' A VB Boolean True converts to -1, so January and February become months 13 and 14 of
            ' the previous year; for example, 1 Jan 2000 becomes month 13 of 1999.
            r += m < 3
            m -= 12 * (m < 3)
            ' A is the century and b the Gregorian correction 2 - A + Int(A/4); for 1999, A = 19
            ' and b = 2 - 19 + 4 = -13.
            A = Int(r / 100)
            b = CInt(2 - A + Int(A / 4))
        ElseIf r < 1582 Or r = 1582 And m < 10 Or r = 1582 And m = 10 And d < 5 Then
            'przygotowanie dla kalendarza juliańskiego
            r += m < 3
            m -= 12 * (m < 3)
            b = 0
        End If
        'wyliczanie numeru dnia
        y1 = Int(365.25 * (r + 4716)) + Int(30.6001 * (m + 1)) + d + b - 1524.5
        ' (JD + 1.5) mod 7 gives 0 for Sunday through 6 for Saturday; 2451546 mod 7 = 6, so 1 Jan
        ' 2000 is a Saturday.
        dt = y1 + 1.5 - 7 * Int((y1 + 1.5) / 7)
    End Sub
    Public Sub SprawdzHoryzont(ByVal ls As Short, ByVal param As Double) 'sub stosowany do obliczenia minimalnego skoku nachodzacych na siebie symboli
        ' When ik is above 1, skok and skik keep their previous values.
        If ik <= 1 Then
            skok = 0
            Dim z3, z4 As Single, l5, l6 As Short
            If wew(l2) = 1 Then
                ' wyraz3 holds two-digit indices. Each pass stops at the first listed symbol on
                ' l2's row that falls inside l1's span. The loop ends once a full For completes,
                ' which leaves l5 one past the last index, or once param drops below 1/3.
                Do
                    For l5 = 1 To CShort(Len(wyraz3) / 2)
                        l6 = CShort(Mid(wyraz3, 2 * l5 - 1, 2))
                        If Ver(ls, l2) = Ver(ls, l6) And l1 <> l6 Then
                            ' l1's span is centred on Hor(l1) with half-width param*(lk-1)/2 +
                            ' 1/3; for Hor = 3, lk = 4 and param = 1 it runs from about 1.17 to
                            ' 4.83. Position 5 splits the row, so the side tested depends on where
                            ' l1 and l6 sit relative to 5.
                            If Hor(ls, l1) = 5 And (Hor(ls, l6) < 5 And Hor(ls, l6) > Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3 Or Hor(ls, l6) > 5 And Hor(ls, l6) < Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3) OrElse _
                                Hor(ls, l1) < 5 And (Hor(ls, l6) < 5 And Hor(ls, l6) > Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3 Or Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 6 > 5) OrElse _
                                Hor(ls, l1) > 5 And (Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 6 < 5 Or Hor(ls, l6) > 5 And Hor(ls, l6) < Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3) Then
                                Exit For
                            End If
                        End If
                    Next
                    param -= 1 / 6
                Loop Until param < 1 / 3 Or l5 = Len(wyraz3) / 2 + 1
                ' The loop decrements once more after the passing width, so adding 1/6 back
                ' restores the last tested width.
                param += 1 / 6 : l6 = 13
            Else
                ' z3 collects the largest overlap from symbols whose owner wla lies left of l1,
                ' and z4 the largest from those whose owner lies right. Only active symbols (a =
                ' 1) whose b entry matches ls are counted. Shrinking stops when both overlaps fall
                ' below 0.01.
                Do
                    z3 = 0
                    z4 = 0
                    For l5 = 1 To 12
                        If Ver(ls, l2) = Ver(ls, l5) And l1 <> l5 And a(l5) = 1 And b(l5) = ls Then
                            If Hor(ls, wla(l5)) < Hor(ls, l1) And Hor(ls, l5) - (Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3) > z3 Then
                                z3 = CSng(Hor(ls, l5) - (Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3))
                            ElseIf Hor(ls, wla(l5)) > Hor(ls, l1) And Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, l5) > z4 Then
                                z4 = CSng(Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, l5))
                            End If
                        End If
                    Next
                    param -= 1 / 6
                Loop Until param < 1 / 3 Or Math.Abs(z3) < 1 / 100 And Math.Abs(z4) < 1 / 100
                param += 1 / 6
                ' The larger overlap wins: a left overlap pushes the span right (positive skok),
                ' and a right overlap pushes it left (negative).
                If z3 > z4 Then
                    skok = z3
                Else
                    skok = -z4
                End If
                ' Overlaps are measured again with the span moved by skok, to see whether the
                ' shift alone clears them.
                If Math.Abs(skok) > 1 / 100 Then
                    z3 = 0 : z4 = 0
                    For l5 = 1 To 12
                        If Ver(ls, l2) = Ver(ls, l5) And l1 <> l5 And a(l5) = 1 And b(l5) = ls Then
                            If Hor(ls, wla(l5)) < Hor(ls, l1) And Hor(ls, l5) - (skok + Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3) > z3 Then
                                z3 = CSng(Hor(ls, l5) - (skok + Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3))
                            ElseIf Hor(ls, wla(l5)) > Hor(ls, l1) And skok + Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, l5) > z4 Then
                                z4 = CSng(skok + Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, l5))
                            End If
                        End If
                    Next
                    ' If overlap remains, param is scaled down; with param = 1, lk = 3 and z3 =
                    ' 0.5 this gives 1*(1-0.5)/2/2 = 0.125. lk = 1 is excluded because it would
                    ' divide by zero.
                    If lk > 1 And (z3 > 1 / 100 Or z4 > 1 / 100) Then param = param * ((lk - 1) / 2 - z3 - z4) / (lk - 1) / 2
                End If
            End If
            ' skik carries out the final width in both branches.
            skik = param
        End If
    End Sub
    Public Sub SprawdzKom() 'Sub zamieniający znaki * / ? w komunikacie na spacje
        ' Only the file name after the last "\" is cleaned: the folder part of the path stays.
        Dim i As Integer = InStrRev(kom, "\"), b As String = Left(kom, i)
        ' The body runs before the test, and the loop stops only when i equals Len(kom). The file
        ' name is therefore expected to be non-empty.
        Do
            i += 1
            Dim c As String = Mid(kom, i, 1)
            ' Example: a name part of a*b?.txt becomes a b .txt.
            If c = "*" Or c = "/" Or c = "?" Then c = " "
            b = b & c
        Loop Until i = Len(kom)
        kom = b
    End Sub
    Public Sub SprawdzMiejsce(ByVal ls As Short) 'Sub używany przy zamianie lokowania
        Byl = 0
        ' Only objects with a(k2) = 0 are moved, and positions are first clamped to 0..90.
        If a(k2) = 0 Then
            If wspx(ls, k2) < 0 Then
                wspx(ls, k2) = 0
            ElseIf wspx(ls, k2) > 90 Then
                wspx(ls, k2) = 90
            End If
            Dim e As Byte, i As Integer = 0
            ' An empty wyraz3 means counting mode, which bumps k1 and the per-row done counter.
            ' Otherwise z3 acts as a flag that is set when a clash occurs.
            If wyraz3 = "" Then
                k1 += 1
                done(ls, Ver(ls, k2)) += 1
            Else
                z3 = 0
            End If
            ' Each pass checks k2 against every other active object on the same Ver row. The loop
            ' ends after a pass with no clash (e = 0) or after 10 passes.
            Do
                e = 0
                i += 1
                For k As Integer = 1 To 12
                    ' Objects 6, 11 and 12 are skipped when lw is neither % nor k and yy1 lies
                    ' outside -1..2499; 6 and 12 are also skipped when their wysCer or wysEri flag
                    ' is off.
                    If Not (k2 = k Or k = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) _
                        Or k = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer) _
                        Or k = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri)) _
                        And Not (k = k2) And a(k) = 1 And Ver(ls, k2) = Ver(ls, k) Then
                        If Math.Abs(wspx(ls, k) - wspx(ls, k2)) < 3 Then
                            If wyraz3 = "" Then
                                Byl = k2
                            Else
                                z3 = 1 : z4 = wspx(ls, k2)
                            End If
                            If (a(wla(k)) = 1 And a(wla(k2)) = 1) Or wyraz3 <> "" Then
                                ' With True = -1 the expression is -1 or +1: k2 moves one unit
                                ' left when k's owner lies right of k2's owner, otherwise one unit
                                ' right.
                                wspx(ls, k2) = wspx(ls, k2) + (wspx(ls, wla(k)) > wspx(ls, wla(k2))) - (wspx(ls, wla(k)) <= wspx(ls, wla(k2)))
                            Else
                                ' On the third count for this row, a clash with exactly two
                                ' siblings of the same owner places k2 midway between them. For
                                ' siblings at 20 and 40 that is 30, and zet is corrected by the
                                ' difference.
                                If done(ls, Ver(ls, k2)) = 3 And Byl > 0 Then
                                    ' i2 starts at 120, above the 90 clamp, so any real position
                                    ' replaces it.
                                    Dim e1 As Integer, i1 As Double, i2 As Double = 120, x As Short
                                    i1 = 0 : e1 = 0
                                    For x = 1 To 12
                                        If wla(x) = wla(k2) And wla(x) <> x And x <> k2 And wspx(ls, x) > 0 Then
                                            e1 += 1
                                            If wspx(ls, x) > i1 Then
                                                i1 = wspx(ls, x)
                                            End If
                                            If wspx(ls, x) < i2 Then
                                                i2 = wspx(ls, x)
                                            End If
                                        End If
                                    Next x
                                    If e1 = 2 Then 'ustawianie lokacji gdy na horyzoncie sa dwa obiekty
                                        zet = zet - wspx(ls, k2)
                                        wspx(ls, k2) = (i2 + i1) / e1
                                        zet = zet + wspx(ls, k2)
                                        Byl = 0
                                        Exit Sub
                                    Else
                                        ' Moves k2 one unit away from k: left when k is at or
                                        ' right of it, otherwise right.
                                        wspx(ls, k2) = wspx(ls, k2) + (wspx(ls, k) >= wspx(ls, k2)) - (wspx(ls, k) < wspx(ls, k2))
                                    End If
                                Else
                                    wspx(ls, k2) = wspx(ls, k2) + (wspx(ls, k) >= wspx(ls, k2)) - (wspx(ls, k) < wspx(ls, k2))
                                End If
                            End If
                            e = 1
                            If wyraz3 <> "" Then
                                z5 = wspx(ls, k2)
                            End If
                        End If
                    End If
                Next
            Loop Until e = 0 Or i = 10
        End If
    End Sub
    Public Sub SprawdzObiekty()
        ' Each True flag negates to 1, so the sum counts the enabled objects; five or six enabled
        ' triggers the warning.
        If CByte(-wysCer - wysEri - wysCzK - wysChi - wysVtx - wysPkt) > 4 Then
            MsgBox("Wybrane zostały więcej jak 4 obiekty z 6 możliwych" + vbCrLf + "Zmień swój wybór w ustawieniach menu", MsgBoxStyle.Exclamation, "Wybór wyświetlanych obiektów")
        End If
    End Sub
    Public Sub SprawdzSkrajne() 'SUB sprawdzający czy nowe współrzędne są właściwe dla danego kraju
        Dim i As String = Nothing, id As String = Nothing, ie As String = Nothing, iz As String = Nothing, ds, ls As Double, y As Short
        ' Akcept stays True unless a duplicate or an out-of-bounds city is found.
        Akcept = True
        'sprawdzamy wpisane przez uzytkownika miasta i geograficzne wspólrzedne
        If ptw = "Polska" Then '******************sprawdzenie dla Polski
            For y = 1 To LastMiasta
                ' Degrees plus minutes/60: ds is compared with lmin..lmax and ls with bmin..bmax.
                ds = miastosd(y) + miastomd(y) / 60
                ls = miastoss(y) + miastoms(y) / 60
                If ds < lmin Or ds > lmax Or ls < bmin Or ls > bmax Then
                    ' Minutes are shown as the two characters of ng at position 2*minutes+1.
                    i = i & Trim(miasto(y)) & "   " & miastosd(y) & "°" & Mid(ng, 2 * miastomd(y) + 1, 2) & "'E " & miastoss(y) & "°" & Mid(ng, 2 * miastoms(y) + 1, 2) & "'N" & vbCrLf
                End If
                ' The record box is refreshed on each row to show progress through the list.
                frmMiastapol.txtRecord.Text = y.ToString
                frmMiastapol.txtRecord.Refresh()
            Next
        Else
            For y = 1 To LastTowns
                If ptw = Trim(cityp(y)) Then
                    ds = citysd(y) + citymd(y) / 60
                    ' West longitudes and south latitudes become negative before the bounds test.
                    If citydg(y) = "W" Then ds = -ds
                    ls = cityss(y) + cityms(y) / 60
                    If citysg(y) = "S" Then ls = -ls
                    ' Only the previous row is compared, so a duplicate is caught only when the
                    ' two entries are adjacent.
                    If y > 1 And city(y) = city(y - 1) Then 'było wpisane dwa razy to samo miasto
                        MsgBox("Miejscowość " & Trim(city(y)) & " w państwie " & Trim(cityp(y)) & " jest wpisana podwójnie" & vbCrLf & "Rozróżnij ją lub gdy jest to ta sama miejscowość lub jeden wpis usuń", MsgBoxStyle.Exclamation, "PODWÓJNA NAZWA MIEJSCOWOŚCI")
                        Akcept = False
                    End If
                    If ptw = "USA AK" Then 'specjalnie dla USA
                        ' A positive longitude is tested against lmin and a negative one against
                        ' lmax, so the allowed range can cross the 180° meridian. A city is listed
                        ' only if it also lies outside the second fixed box.
                        If (ds > 0 And ds < lmin Or ds < 0 And ds > lmax Or ls < bmin Or ls > bmax) _
                            AndAlso (ds > 0 And ds < 173.014958 Or ds < 0 And ds > -164.946467 Or ls < 51.724021 Or ls > 54.292857) _
                            Then
                            id = id & Trim(cityp(y)) & " " & Trim(city(y)) & "   " & citysd(y) & "°" & Mid(ng, 2 * citymd(y) + 1, 2) & citydg(y) & " " & cityss(y) & "°" & Mid(ng, 2 * cityms(y) + 1, 2) & citysg(y) & vbCrLf
                        End If
                    ElseIf ptw = "Portugal" Then 'specjalnie dla Portugalii
                        If ds < lmin Or ds > lmax Or ls < bmin Or ls > bmax Then
                            ' A city outside the main bounds is reported only if it is also
                            ' outside this second fixed box.
                            If ds < -17.265835 Or ds > -16.465206 Or ls < 32.405361 Or ls > 32.870249 Then
                                ie = ie & Trim(cityp(y)) & " " & Trim(city(y)) & "   " & citysd(y) & "°" & Mid(ng, 2 * citymd(y) + 1, 2) & citydg(y) & " " & cityss(y) & "°" & Mid(ng, 2 * cityms(y) + 1, 2) & citysg(y) & vbCrLf
                            End If
                        End If
                    ElseIf ptw = "South Africa" Then 'specjalnie dla AP
                        If ds < lmin Or ds > lmax Or ls < bmin Or ls > bmax Then
                            ' Same two-box rule as above, with a different second box.
                            If ds < 37.585089 Or ds > 38.003943 Or ls < -46.976513 Or ls > -37.909186 Then
                                iz = iz & Trim(cityp(y)) & " " & Trim(city(y)) & "   " & citysd(y) & "°" & Mid(ng, 2 * citymd(y) + 1, 2) & citydg(y) & " " & cityss(y) & "°" & Mid(ng, 2 * cityms(y) + 1, 2) & citysg(y) & vbCrLf
                            End If
                        End If
                    ElseIf ds < lmin Or ds > lmax Or ls < bmin Or ls > bmax Then
                        i = i & Trim(cityp(y)) & " " & Trim(city(y)) & "   " & citysd(y) & "°" & Mid(ng, 2 * citymd(y) + 1, 2) & citydg(y) & " " & cityss(y) & "°" & Mid(ng, 2 * cityms(y) + 1, 2) & citysg(y) & vbCrLf
                    End If
                End If
            Next
            If id <> Nothing Then i = i & id
            If ie <> Nothing Then i = i & ie
            If iz <> Nothing Then i = i & iz
        End If
        ' Any listed city gives one warning naming all of them and rejects the data.
        If i <> Nothing Then
            MsgBox(wyrazS & "Popraw współrzedne geograficzne" & vbCrLf & vbCrLf & _
            "Miasta państwa " & ptw & " poza granicą:" & vbCrLf _
            & i, MsgBoxStyle.Exclamation, "SPRAWDZANIE WSPÓŁRZEDNYCH GEOGRAFICZNYCH PAŃSTWA")
            Akcept = False : Exit Sub
        End If
    End Sub
    Public Sub SprawdzRecepcje() 'Potwierdzanie zaznaczanych recepcji
        ' Byl = 1 means not confirmed; it is cleared only when the pair passes.
        Byl = 1
        ' The pair must be two distinct objects that point at each other through wla. Object 6 or
        ' 12 fails when iDruk(9) is below 2, the year is out of range, or its own display flag is
        ' off; object 11 fails only on the year test.
        If Not (l0 = l1 Or _
                ((l0 = 6 Or l0 = 12 Or l1 = 6 Or l1 = 12) And ( _
                                iDruk(9) < 2 Or (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) _
                                Or ((l0 = 6 Or l1 = 6) And Not wysCer) Or ((l0 = 12 Or l1 = 12) And Not wysEri) _
                                Or ((l1 = 11 Or l0 = 11) And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)))))) _
                         AndAlso (wla(l0) = l1 And wla(l1) = l0) Then
            c(l0) = 2 : c(l1) = 2 : Byl = 0
        End If
    End Sub
End Module
