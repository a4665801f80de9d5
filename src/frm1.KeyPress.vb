' Turns key presses on this form into changes of a stepping setting: the step count and its sign,
' the time unit, a call to ZrobKrok, or a call to the main form's continuous-stepping menu
' handler. The global string horoskop selects one of five groups of mode names. Each group keeps
' its own step count (krokdyr, kroksol, krokpro, kroksfe, kroktra), unit code and unit label
' between presses. A key edits only the selected group's set. The set is then copied into the
' shared krok, jedn and jed, and the step caption on frmAstrolog is rebuilt. A mode outside every
' group leaves the key unprocessed.
Partial Public Class frm1
    Inherits System.Windows.Forms.Form

    Private Sub frm1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim k As Integer

        ' Asc gives the character code, so the branches below compare codes: 32 is space, 45 is
        ' '-', 43 is '+', 48–57 are the digits, and each letter is checked in both its upper and
        ' lower case code (for example 67 and 99 for C).
        k = Asc(e.KeyChar)

        ' -----------------------------------------------------------
        If horoskop = "dyrekPry" Or horoskop = "harmondyrpry" Then

            ' Space only passes graph to ZrobKrok and changes no step value. The copy into the
            ' shared variables below still runs afterwards.
            If k = 32 Then                                                            'SPACE
                e.Handled = True                                                            ' <--- to blokuje bipa systemowego
                ZrobKrok(graph)
            ElseIf k = 45 And krok > 0 Then                                     '-
                ' '-' makes a positive step negative and keeps its size, so krok = 3 gives -3. The
                ' krok > 0 guard means '-' on a negative or zero step changes nothing. It reads
                ' the shared krok but writes krokdyr, and the copy at the end puts that value back
                ' into krok.
                krokdyr = -Math.Abs(krok)
            ElseIf k = 43 And krok < 0 Then                                     '+
                ' '+' mirrors '-': krok = -5 gives 5. A step that is already positive, or zero, is
                ' left as it is.
                krokdyr = Math.Abs(krok)
            ElseIf k = 67 Or k = 99 Then                                        'C
                ' The key event's own sender and args are forwarded to the main form's menu
                ' handler, so C behaves like that menu item.
                frmAstrolog.mnuCiagly_Click(sender, e)
            ElseIf k = 89 Or k = 121 Then                                       'Y
                ' The year unit is stored as code "r". Its label is the Polish word form that
                ' matches the count.
                jedndyr = "r"
                If Math.Abs(krok) = 1 Then
                    jeddyr = "rok"
                Else
                    ' Str puts a leading space before a non-negative number, and Right(…, 1) keeps
                    ' its last digit. A last digit of 2, 3 or 4 gives "lata" and any other gives
                    ' "lat": 3 gives " 3", then "3", then "lata"; 5 gives "lat"; 10 ends in "0"
                    ' and gives "lat".
                    If Strings.Right(Str(Math.Abs(krok)), 1) = "2" Or Strings.Right(Str(Math.Abs(krok)), 1) = "3" Or
                            Strings.Right(Str(Math.Abs(krok)), 1) = "4" Then
                        jeddyr = "lata"
                    Else : jeddyr = "lat"
                    End If
                End If
            ElseIf k = 77 Or k = 109 Then                                       'M
                ' The month label is the same for every count, so it needs no later recomputation.
                jedndyr = "m" : jeddyr = "mies."
            ElseIf k = 68 Or k = 100 Then                                       'D
                jedndyr = "d"
                ' This day label is based on the shared krok. The block after the key chain sets
                ' it again from krokdyr.
                If Math.Abs(krok) = 1 Then : jeddyr = "dzień" : Else : jeddyr = "dni" : End If
            ElseIf k = 72 Or k = 104 Then                                       'H
                ' The unit codes do not match the key letters: H stores "g" and F stores "f". Code
                ' that reads jedn must test these stored letters, not the key letters.
                jedndyr = "g" : jeddyr = "godz."
            ElseIf k = 70 Or k = 102 Then                                       'F
                jedndyr = "f" : jeddyr = "min."
            ElseIf k = 83 Or k = 115 Then                                       'S
                ' A seconds step is allowed only while liczSekundy is set; otherwise the user sees
                ' a notice.
                If liczSekundy Then
                    jedndyr = "s" : jeddyr = "sek."
                Else
                    MsgBox("Aby używać kroku sekundowego musisz najpierw w Ustawieniach programu" &
                                " wybrać uwzględnianie sekund w czasie obliczeń.", vbOKOnly + vbInformation, "Krok sekundowy")
                    ' Leaving here skips the copy and the caption update, so the shared step and
                    ' the menu keep their previous unit.
                    Exit Sub
                End If
                ' -------------------

            ElseIf k = 49 Then : krokdyr = 1 * Math.Sign(krok)
            ElseIf k = 50 Then : krokdyr = 2 * Math.Sign(krok)
            ElseIf k = 51 Then : krokdyr = 3 * Math.Sign(krok)
            ElseIf k = 52 Then : krokdyr = 4 * Math.Sign(krok)
            ElseIf k = 53 Then : krokdyr = 5 * Math.Sign(krok)
            ElseIf k = 54 Then : krokdyr = 6 * Math.Sign(krok)
            ElseIf k = 55 Then : krokdyr = 7 * Math.Sign(krok)
            ElseIf k = 56 Then : krokdyr = 8 * Math.Sign(krok)
            ElseIf k = 57 Then : krokdyr = 9 * Math.Sign(krok)
            ElseIf k = 48 Then : krokdyr = 10 * Math.Sign(krok)
            End If

            '--------------- KROK NUMERYCZNY:
            If jedndyr = "r" Then
                ' The digit keys 1–9 set that count, 0 sets 10, and each takes the sign of krok.
                ' For example, krok = -4 and key '7' give -7; with krok = 0 Math.Sign is 0, so
                ' every digit gives 0. A digit can change the count after the unit was picked, so
                ' the year label is worked out again here from krokdyr, with the same last-digit
                ' rule as above.
                If Math.Abs(krokdyr) = 1 Then : jeddyr = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(krokdyr)), 1) = "2" Or
                    Strings.Right(Str(Math.Abs(krokdyr)), 1) = "3" Or
                    Strings.Right(Str(Math.Abs(krokdyr)), 1) = "4" Then
                        jeddyr = "lata"
                    Else : jeddyr = "lat"
                    End If
                End If
            ElseIf jedndyr = "d" Then
                ' The day label is recomputed from the final count: 1 gives "dzień" and any other
                ' count gives "dni".
                If Math.Abs(krokdyr) = 1 Then : jeddyr = "dzień" : Else : jeddyr = "dni" : End If
            End If
            ' This runs after every branch except the seconds refusal, including keys that match
            ' no branch. Such a key still reloads the shared krok, jedn and jed from this mode's
            ' saved set.
            krok = krokdyr : jedn = jedndyr : jed = jeddyr
            ' For example, krok = -3 with the year unit shows "Krok: -3 lata".
            frmAstrolog.mnuKrok.Text = "Krok: " & Trim(krok.ToString) & " " & jed
            ' -----------------------------------------------------------
        ElseIf horoskop = "dyrekSol" Or horoskop = "harmondyrsol" Then

            ' This group has the same key map as the first one but keeps its state in kroksol,
            ' jednsol and jedsol.
            If k = 32 Then                                                           'SPACE
                e.Handled = True                                                            ' <--- to blokuje bipa systemowego
                ZrobKrok(graph)
            ElseIf k = 45 And krok > 0 Then                                 '-
                ' The guard tests the shared krok, but the result goes into kroksol. The copy at
                ' the end makes the two equal again.
                kroksol = -Math.Abs(krok)
            ElseIf k = 43 And krok < 0 Then                                 '+
                kroksol = Math.Abs(krok)
            ElseIf k = 67 Or k = 99 Then                                    'C
                frmAstrolog.mnuCiagly_Click(sender, e)
            ElseIf k = 89 Or k = 121 Then                                   'Y
                jednsol = "r"
                ' The year label here is taken from the saved kroksol before any digit changes it;
                ' the recomputation after the chain keeps it correct.
                If Math.Abs(kroksol) = 1 Then
                    jedsol = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(kroksol)), 1) = "2" Or Strings.Right(Str(Math.Abs(kroksol)), 1) = "3" Or
                        Strings.Right(Str(Math.Abs(kroksol)), 1) = "4" Then
                        jedsol = "lata"
                    Else : jedsol = "lat"
                    End If
                End If
            ElseIf k = 77 Or k = 109 Then                                   'M
                jednsol = "m" : jedsol = "mies."
            ElseIf k = 68 Or k = 100 Then                                   'D
                jednsol = "d"
                ' The day label uses the shared krok; the block after the chain sets it again from
                ' kroksol.
                If Math.Abs(krok) = 1 Then : jedsol = "dzień" : Else : jedsol = "dni" : End If
            ElseIf k = 72 Or k = 104 Then                                   'H
                jednsol = "g"
                jedsol = "godz."
            ElseIf k = 70 Or k = 102 Then                                   'F
                jednsol = "f"
                jedsol = "min."
            ElseIf k = 83 Or k = 115 Then                                   'S
                ' Without liczSekundy the notice appears and the sub exits before the copy, so the
                ' unit shown in the menu does not change.
                If liczSekundy Then
                    jednsol = "s"
                    jedsol = "sek."
                Else
                    MsgBox("Aby używać kroku sekundowego musisz najpierw w Ustawieniach programu wybrać " &
                                "uwzględnianie sekund w czasie obliczeń.", vbOKOnly + vbInformation, "Krok sekundowy")
                    Exit Sub
                End If
                ' -------------------

            ElseIf k = 49 Then : kroksol = 1 * Math.Sign(krok)
            ElseIf k = 50 Then : kroksol = 2 * Math.Sign(krok)
            ElseIf k = 51 Then : kroksol = 3 * Math.Sign(krok)
            ElseIf k = 52 Then : kroksol = 4 * Math.Sign(krok)
            ElseIf k = 53 Then : kroksol = 5 * Math.Sign(krok)
            ElseIf k = 54 Then : kroksol = 6 * Math.Sign(krok)
            ElseIf k = 55 Then : kroksol = 7 * Math.Sign(krok)
            ElseIf k = 56 Then : kroksol = 8 * Math.Sign(krok)
            ElseIf k = 57 Then : kroksol = 9 * Math.Sign(krok)
            ElseIf k = 48 Then : kroksol = 10 * Math.Sign(krok)
            End If

            '--------------- KROK NUMERYCZNY:
            If jednsol = "r" Then
                ' A digit key may have changed kroksol, so the year label is recalculated here,
                ' for example 4 gives "lata" and 7 gives "lat".
                If Math.Abs(kroksol) = 1 Then : jedsol = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(kroksol)), 1) = "2" Or
                    Strings.Right(Str(Math.Abs(kroksol)), 1) = "3" Or
                    Strings.Right(Str(Math.Abs(kroksol)), 1) = "4" Then
                        jedsol = "lata"
                    Else : jedsol = "lat"
                    End If
                End If
            ElseIf jednsol = "d" Then
                If Math.Abs(kroksol) = 1 Then : jedsol = "dzień" : Else : jedsol = "dni" : End If
            End If
            ' The copy makes the solar set current for the shared step and for the caption that
            ' follows.
            krok = kroksol : jedn = jednsol : jed = jedsol
            frmAstrolog.mnuKrok.Text = "Krok: " & Trim(krok.ToString) & " " & jed
            ' =================================================
        ElseIf Strings.Left(horoskop, 5) = "progr" Or horoskop = "partnerProg" Then

            ' This group is matched by prefix: any mode whose first five characters are "progr",
            ' plus "partnerProg". Its state lives in krokpro, jednpro and jedpro.
            If k = 32 Then                                                            'SPACE
                e.Handled = True                                                            ' <--- to blokuje bipa systemowego
                ' The graph argument is written with its module name, Deklar.graph; the other
                ' groups pass graph without it.
                ZrobKrok(Deklar.graph)
            ElseIf k = 45 And krok > 0 Then                                     '-
                ' As in the other groups, the sign flip reads the shared krok and stores the
                ' result in krokpro.
                krokpro = -Math.Abs(krok)
            ElseIf k = 43 And krok < 0 Then                                     '+
                krokpro = Math.Abs(krok)
            ElseIf k = 67 Or k = 99 Then                                        'C
                frmAstrolog.mnuCiagly_Click(sender, e)
            ElseIf k = 89 Or k = 121 Then                                       'Y
                jednpro = "r"
                If Math.Abs(krokpro) = 1 Then
                    jedpro = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(krokpro)), 1) = "2" Or Strings.Right(Str(Math.Abs(krokpro)), 1) = "3" Or
                        Strings.Right(Str(Math.Abs(krokpro)), 1) = "4" Then
                        jedpro = "lata"
                    Else : jedpro = "lat"
                    End If
                End If
            ElseIf k = 77 Or k = 109 Then                                       'M
                jednpro = "m" : jedpro = "mies."
            ElseIf k = 68 Or k = 100 Then                                       'D
                jednpro = "d"
                ' This day label is based on the shared krok; the block after the key chain
                ' replaces it using krokpro.
                If Math.Abs(krok) = 1 Then : jedpro = "dzień" : Else : jedpro = "dni" : End If
            ElseIf k = 72 Or k = 104 Then                                       'H
                jednpro = "g" : jedpro = "godz."
            ElseIf k = 70 Or k = 102 Then                                       'F
                jednpro = "f" : jedpro = "min."
            ElseIf k = 83 Or k = 115 Then                                       'S
                If liczSekundy Then
                    jednpro = "s" : jedpro = "sek."
                Else
                    MsgBox("Aby używać kroku sekundowego musisz najpierw w Ustawieniach programu wybrać " &
                                "uwzględnianie sekund w czasie obliczeń.", vbOKOnly + vbInformation, "Krok sekundowy")
                    ' Leaving here keeps krok, jedn and jed as they were before the refused key.
                    Exit Sub
                End If
                ' -------------------

            ElseIf k = 49 Then : krokpro = 1 * Math.Sign(krok)
            ElseIf k = 50 Then : krokpro = 2 * Math.Sign(krok)
            ElseIf k = 51 Then : krokpro = 3 * Math.Sign(krok)
            ElseIf k = 52 Then : krokpro = 4 * Math.Sign(krok)
            ElseIf k = 53 Then : krokpro = 5 * Math.Sign(krok)
            ElseIf k = 54 Then : krokpro = 6 * Math.Sign(krok)
            ElseIf k = 55 Then : krokpro = 7 * Math.Sign(krok)
            ElseIf k = 56 Then : krokpro = 8 * Math.Sign(krok)
            ElseIf k = 57 Then : krokpro = 9 * Math.Sign(krok)
            ElseIf k = 48 Then : krokpro = 10 * Math.Sign(krok)
            End If

            '--------------- KROK NUMERYCZNY:
            If jednpro = "r" Then
                ' The count may have come from a digit key just now, so the year form is derived
                ' again from krokpro.
                If Math.Abs(krokpro) = 1 Then : jedpro = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(krokpro)), 1) = "2" Or Strings.Right(Str(Math.Abs(krokpro)), 1) = "3" Or
                        Strings.Right(Str(Math.Abs(krokpro)), 1) = "4" Then
                        jedpro = "lata"
                    Else : jedpro = "lat"
                    End If
                End If
            ElseIf jednpro = "d" Then
                If Math.Abs(krokpro) = 1 Then : jedpro = "dzień" : Else : jedpro = "dni" : End If
            End If
            ' The copy publishes this group's values to the shared step used by the next space
            ' press and by the caption below.
            krok = krokpro : jedn = jednpro : jed = jedpro
            frmAstrolog.mnuKrok.Text = "Krok: " & Trim(krok.ToString) & " " & jed
            ' =================================================    ƒWIAZDY
        ElseIf horoskop = "sfera" Or horoskop = "horefemer" Or
        horoskop = "aspefedyn" Or horoskop = "efemedyn" Or
        horoskop = "astrokar" Or horoskop = "przestrzen" Then

            ' Six mode names share this one set, kroksfe, jednsfe and jedsfe, so a step changed in
            ' one of them carries over to the other five.
            If k = 32 Then                                                           'SPACE
                e.Handled = True                                                            ' <--- to blokuje bipa systemowego
                ZrobKrok(graph)
            ElseIf k = 45 And krok > 0 Then                                 '-
                ' This has no effect unless the current shared step is positive.
                kroksfe = -Math.Abs(krok)
            ElseIf k = 43 And krok < 0 Then                                 '+
                kroksfe = Math.Abs(krok)
            ElseIf k = 67 Or k = 99 Then                                    'C
                frmAstrolog.mnuCiagly_Click(sender, e)
            ElseIf k = 89 Or k = 121 Then                                   'Y
                jednsfe = "r"
                If Math.Abs(kroksfe) = 1 Then
                    jedsfe = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(kroksfe)), 1) = "2" Or Strings.Right(Str(Math.Abs(kroksfe)), 1) = "3" Or
                        Strings.Right(Str(Math.Abs(kroksfe)), 1) = "4" Then
                        jedsfe = "lata"
                    Else : jedsfe = "lat"
                    End If
                End If
            ElseIf k = 77 Or k = 109 Then                                   'M
                jednsfe = "m" : jedsfe = "mies."
            ElseIf k = 68 Or k = 100 Then                                   'D
                jednsfe = "d"
                ' This day label is based on the shared krok; the block after the key chain
                ' recalculates it from kroksfe.
                If Math.Abs(krok) = 1 Then
                    jedsfe = "dzień"
                Else : jedsfe = "dni" : End If
            ElseIf k = 72 Or k = 104 Then                                   'H
                jednsfe = "g"
                jedsfe = "godz."
            ElseIf k = 70 Or k = 102 Then                                   'F
                jednsfe = "f"
                jedsfe = "min."
            ElseIf k = 83 Or k = 115 Then                                   'S
                ' The seconds unit depends on the same liczSekundy setting in every group.
                If liczSekundy Then
                    jednsfe = "s"
                    jedsfe = "sek."
                Else
                    MsgBox("Aby używać kroku sekundowego musisz najpierw w Ustawieniach programu wybrać " &
                                "uwzględnianie sekund w czasie obliczeń.", vbOKOnly + vbInformation, "Krok sekundowy")
                    Exit Sub
                End If
                ' -------------------

            ElseIf k = 49 Then : kroksfe = 1 * Math.Sign(krok)
            ElseIf k = 50 Then : kroksfe = 2 * Math.Sign(krok)
            ElseIf k = 51 Then : kroksfe = 3 * Math.Sign(krok)
            ElseIf k = 52 Then : kroksfe = 4 * Math.Sign(krok)
            ElseIf k = 53 Then : kroksfe = 5 * Math.Sign(krok)
            ElseIf k = 54 Then : kroksfe = 6 * Math.Sign(krok)
            ElseIf k = 55 Then : kroksfe = 7 * Math.Sign(krok)
            ElseIf k = 56 Then : kroksfe = 8 * Math.Sign(krok)
            ElseIf k = 57 Then : kroksfe = 9 * Math.Sign(krok)
            ElseIf k = 48 Then : kroksfe = 10 * Math.Sign(krok)
            End If

            '--------------- KROK NUMERYCZNY:
            If jednsfe = "r" Then
                ' Year labels follow the last-digit rule: 1 gives "rok", 2 gives "lata", 9 gives
                ' "lat".
                If Math.Abs(kroksfe) = 1 Then : jedsfe = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(kroksfe)), 1) = "2" Or
                    Strings.Right(Str(Math.Abs(kroksfe)), 1) = "3" Or
                    Strings.Right(Str(Math.Abs(kroksfe)), 1) = "4" Then
                        jedsfe = "lata"
                    Else : jedsfe = "lat"
                    End If
                End If
            ElseIf jednsfe = "d" Then
                If Math.Abs(kroksfe) = 1 Then : jedsfe = "dzień" : Else : jedsfe = "dni" : End If
            End If
            ' This copy also runs for keys that match no branch, so it reloads the shared values
            ' from this set.
            krok = kroksfe : jedn = jednsfe : jed = jedsfe
            frmAstrolog.mnuKrok.Text = "Krok: " & Trim(krok.ToString) & " " & jed
            ' =================================================
        ElseIf horoskop = "tranzyty" Or horoskop = "harmontra" Then

            ' The last group keeps its own set, kroktra, jedntra and jedtra.
            If k = 32 Then                                                           'SPACE
                e.Handled = True                                                            ' <--- to blokuje bipa systemowego
                ZrobKrok(graph)
            ElseIf k = 45 And krok > 0 Then                                 '-
                ' '-' and '+' only ever flip the sign; the size of the step is left to the digit
                ' keys.
                kroktra = -Math.Abs(krok)
            ElseIf k = 43 And krok < 0 Then                                 '+
                kroktra = Math.Abs(krok)
            ElseIf k = 67 Or k = 99 Then                                    'C
                frmAstrolog.mnuCiagly_Click(sender, e)
            ElseIf k = 89 Or k = 121 Then                                   'Y
                jedntra = "r"
                If Math.Abs(kroktra) = 1 Then
                    jedtra = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(kroktra)), 1) = "2" Or Strings.Right(Str(Math.Abs(kroktra)), 1) = "3" Or
                        Strings.Right(Str(Math.Abs(kroktra)), 1) = "4" Then
                        jedtra = "lata"
                    Else : jedtra = "lat"
                    End If
                End If
            ElseIf k = 77 Or k = 109 Then                                   'M
                jedntra = "m" : jedtra = "mies."
            ElseIf k = 68 Or k = 100 Then                                   'D
                jedntra = "d"
                ' This day label is based on the shared krok; the block after the key chain sets
                ' it again from kroktra.
                If Math.Abs(krok) = 1 Then : jedtra = "dzień" : Else : jedtra = "dni" : End If
            ElseIf k = 72 Or k = 104 Then                                   'H
                jedntra = "g"
                jedtra = "godz."
            ElseIf k = 70 Or k = 102 Then                                   'F
                jedntra = "f"
                jedtra = "min."
            ElseIf k = 83 Or k = 115 Then                                   'S
                ' The refusal below exits before the copy, so the transit unit stays as it was.
                If liczSekundy Then
                    jedntra = "s"
                    jedtra = "sek."
                Else
                    MsgBox("Aby używać kroku sekundowego musisz najpierw w Ustawieniach programu wybrać " &
                                "uwzględnianie sekund w czasie obliczeń.", vbOKOnly + vbInformation, "Krok sekundowy")
                    Exit Sub
                End If
                ' -------------------

            ElseIf k = 49 Then : kroktra = 1 * Math.Sign(krok)
            ElseIf k = 50 Then : kroktra = 2 * Math.Sign(krok)
            ElseIf k = 51 Then : kroktra = 3 * Math.Sign(krok)
            ElseIf k = 52 Then : kroktra = 4 * Math.Sign(krok)
            ElseIf k = 53 Then : kroktra = 5 * Math.Sign(krok)
            ElseIf k = 54 Then : kroktra = 6 * Math.Sign(krok)
            ElseIf k = 55 Then : kroktra = 7 * Math.Sign(krok)
            ElseIf k = 56 Then : kroktra = 8 * Math.Sign(krok)
            ElseIf k = 57 Then : kroktra = 9 * Math.Sign(krok)
            ElseIf k = 48 Then : kroktra = 10 * Math.Sign(krok)
            End If

            '--------------- KROK NUMERYCZNY:
            If jedntra = "r" Then
                ' The year label is recomputed after any digit change, so 3 followed by the key
                ' '5' ends with "lat".
                If Math.Abs(kroktra) = 1 Then : jedtra = "rok"
                Else
                    If Strings.Right(Str(Math.Abs(kroktra)), 1) = "2" Or
                    Strings.Right(Str(Math.Abs(kroktra)), 1) = "3" Or
                    Strings.Right(Str(Math.Abs(kroktra)), 1) = "4" Then
                        jedtra = "lata"
                    Else : jedtra = "lat"
                    End If
                End If
            ElseIf jedntra = "d" Then
                If Math.Abs(kroktra) = 1 Then : jedtra = "dzień" : Else : jedtra = "dni" : End If
            End If
            ' After the copy, krok, jedn and jed hold the transit set's values.
            krok = kroktra : jedn = jedntra : jed = jedtra
            ' The caption is rebuilt on every press that reaches this point, even when nothing
            ' changed, so it always shows the current shared values.
            frmAstrolog.mnuKrok.Text = "Krok: " & Trim(krok.ToString) & " " & jed
        End If
    End Sub
End Class
