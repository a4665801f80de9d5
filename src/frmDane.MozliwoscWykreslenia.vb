' Checks the chart type in horoskop against the current form fields and the stored data sets
' before a chart is drawn, and leaves the verdict in the shared field Akcept. It reads globals set
' elsewhere: the data-type labels nieradixc, nieradixA and nieradixB, the mode value ctr, spb, the
' kontA, kontB and kontC counters and the A, B and 3 record fields, plus text boxes and the Data
' date on this form. Each refusal shows a Polish message box, clears Akcept and ends the method.
' The menu and doradixu branches also reload the menu through wczytajMenu. The comparison block
' sets opisporow and opiskon, which are read outside this method.
Partial Friend Class frmDane
    Inherits Form

    ''' <summary>
    ''' Checks whether a chart can be drawn from the current form data. It is one If/ElseIf chain,
    ''' so only the first matching condition acts and the order of branches decides which message
    ''' the user sees. The ctr blocks further down are reached only when none of the general checks
    ''' above them matched.
    ''' </summary>
    Private Sub MozliwoscWykresleniaHoroskopu()

        ' Starts as accepted. Only a rejecting branch below clears it, so any input that matches
        ' no condition passes.
        Akcept = True

        ' Chart types that may only be drawn from Radix data. A type ending in "ariusz" covers the
        ' lunariusz case, and the Not clause lets a lunariusz over Solariusz data through.
        If (horoskop = "wektor" Or horoskop = "profekcja" Or horoskop = "firdaria" Or horoskop = "antiscia" Or Strings.Right(horoskop, 6) = "ariusz" Or Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 8) = "midpunkt" Or Strings.Left(horoskop, 10) = "planetoidy" Or horoskop = "węzły księżycowe" Or horoskop = "persona" Or horoskop = "poczęcie") And nieradixc <> "Radix" And Not (horoskop = "lunariusz" And nieradixc = "Solariusz") Then
            ' A lunariusz that gets here has data that is neither Radix nor Solariusz, so its
            ' message names both allowed types. Every other chart type in the group gets the
            ' Radix-only message.
            If horoskop = "lunariusz" Then
                MsgBox("Lunariusz można wykonać jedynie do radixu lub solariusza (wg Johna Frawleya)", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Else
                MsgBox("Ten horoskop można wykonać jedynie do radixu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            End If
            Akcept = False
            Exit Sub
        ElseIf (horoskop = "gwiazdy133" And nieradixc = "Kontakt") Or Strings.Left(nieradixc, 6) = "Wektor" Then
            ' The second half of the condition refuses any data type starting with "Wektor" for
            ' every chart type, not only for the fixed-star chart over Kontakt data.
            MsgBox("Do horoskopów kontaktowych nie można wykreslić gwiazd stałych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf (nieradixA = "" Or nieradixB = "") And (Strings.Left(horoskop, 7) = "kontakt" And horoskop <> "kontaktzegar" Or horoskop = "relacja") Then
            ' And binds tighter than Or, so the chart side reads as any type starting with
            ' "kontakt" except "kontaktzegar", or "relacja". An empty A or B label is tested here
            ' before the Radix check below, so missing data gets its own message.
            MsgBox("Uzupełnij dane w pamięciach A i B", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf (nieradixA <> "Radix" Or nieradixB <> "Radix") And (Strings.Left(horoskop, 7) = "kontakt" And horoskop <> "kontaktzegar" Or horoskop = "relacja") Then
            ' Reached only when both labels are filled, because the branch above catches empty
            ' ones. Any value other than exactly "Radix" in either memory is refused.
            MsgBox("Horoskopy kontaktowe i relacyjne można wykonać jedynie do danych radixowych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf horoskopbiezacy And spb = 0 Then
            ' txtMiasto_KeyPress treats spb = 1 as data from the current list. Here a set
            ' horoskopbiezacy with spb at 0 is refused.
            MsgBox("Jeżeli wybrałeś Odtworzenie horoskopu ze spisu bieżacego, musisz wybrać go ze spisu bieżącego, a nie tematycznego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf spb = 0 And horoskop <> "partner" And Strings.Left(horoskop, 7) <> "kontakt" And horoskop <> "relacja" And horoskop <> "potrojny" And Strings.Left(horoskop, 4) = LCase(Strings.Left(txtImie.Text, 4)) Then
            ' Compares the first four letters of the chart type with the lower-cased first four
            ' letters of the name box. For example, horoskop "solariusz" and a name "Solariusz X"
            ' both give "sola", so the chart is refused. The two-person and triple types are
            ' exempt.
            MsgBox("Nie można zrobić horoskopu do samego siebie", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf txtKomentarz.Text = Nothing And (Strings.Left(txtImie.Text, 20) = "Progresje sekundarne" Or Strings.Left(txtImie.Text, 19) = "Progresje tercjarne") Then
            ' txtKomentarz.Text = Nothing is also true for an empty box, because VB compares a
            ' Nothing string as "". "Progresje sekundarne" is exactly 20 characters and "Progresje
            ' tercjarne" 19, which match the lengths taken by Left.
            MsgBox("Błąd zapisu danych progresywnych, brak przeliczonego czasu progresji, usuń rekord", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf lw = "r" And (Strings.Left(nieradixc, 7) = "Kontakt" Or Strings.Left(nieradixc, 6) = "Wektor") Then
            ' Applies only when lw is "r". Data of a Kontakt or Wektor type is then refused.
            MsgBox("Horoskopy kontaktowe i relacyjne ze spisu bieżącego mogą byc jedynie odtwarzane w ich własnym typie, a nie wykreślane i zapisywane w typie radixu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf (horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne") And nieradixc <> "Radix" Then
            ' These two graphic charts join the Radix-only rule here, not in the first group, so
            ' the messages before this one take priority for them.
            MsgBox("Ten horoskop można wykonać jedynie do radixu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf horoskop = "menu" Or horoskop = "" And horoskopbiezacy = False Then
            ' The form is hidden only in this menu case; the doradixu branch below reloads the
            ' menu with 2 and leaves the form shown.
            Call wczytajMenu(1)
            Me.Hide()
            ' And binds tighter than Or, so "menu" always lands here, while an empty horoskop
            ' lands here only when horoskopbiezacy is False. An empty type with horoskopbiezacy
            ' True goes on to the checks below.
            MsgBox("Wybierz z menu typ sporządzanego horoskopu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf horoskop = "doradixu" Then
            Call wczytajMenu(2)
            MsgBox("Wybierz powtórnie z menu typ sporządzanego horoskopu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr < 4 And nieradixc <> "Projekt" And Strings.Left(nieradixc, 8) <> "Dyrekcje" And Strings.Left(nieradixc, 9) <> "Progresje" And Strings.Left(nieradixc, 7) <> "Kontakt" And (cboDomy.Text = "" Or txtStrefa.Text = "" Or txtMiasto.Text = "" Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "") Then
            ' For ctr 0 to 3, every place and zone field must be filled. Data types that are
            ' Projekt or start with Dyrekcje, Progresje or Kontakt skip this test and go on with
            ' gaps allowed.
            MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 3 And (Strings.Left(nieradixc, 8) = "Dyrekcje" Or Strings.Left(nieradixc, 9) = "Progresje") Then
        ElseIf ctr = 3 And (nieradixc = "Kontakt" Or nieradixc = "Relacja" Or nieradixc = "Wektor chwili" Or nieradixc = "Zegar kontaktowy") And txtMiasto.Text = "" Then
            ' The empty branch just before this one ends the chain with Akcept still True for ctr
            ' 3 with Dyrekcje or Progresje data. For the four contact-style labels listed here,
            ' only an empty town is refused.
            MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych ze spisu bieżącego")
            Akcept = False
            Exit Sub
        ElseIf horoskop <> "radix" And horoskop <> "persona" And horoskop = LCase(nieradixc) Then
            ' Refuses a chart drawn over data of its own type, compared case-insensitively on the
            ' label. For example, horoskop "solariusz" over nieradixc "Solariusz" is refused.
            ' Radix and persona are exempt.
            MsgBox("Wykreślenie horoskopu do horoskopu tego samego typu nie ma sensu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 0 Then
            ' When ctr is 0, each primary-progression method is refused for the listed house
            ' systems and for "Bez domów".
            If horoskop = "progrPryZod" And (sd = "Bez domów" Or sd = "Równe od Asc" Or sd = "Równe od MC" Or sd = "Całoznakowe" Or sd = "Porfiriusz") Then
                ' The ctr = 0 Then line ends the chain for every ctr of 0, even when none of these
                ' inner tests matches. The later ctr 4 to 7 branches are never reached then. sd
                ' holds the house-system name compared here.
                MsgBox("Progresji prymarnych zodiakalnych w programie AStrolog nie można zrobić dla horoskopu z nieznanym czasem oraz dla systemów domów Porfiriusza i Domów równych i całoznakowych" & vbCrLf & "Dla tych systemów domów obliczane są progresje prymarne Mundane i Field Plane", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf horoskop = "progrPryFie" And (sd = "Bez domów" Or sd = "Równe od Asc" Or sd = "Równe od MC" Or sd = "Całoznakowe" Or sd = "Porfiriusz") Then
                ' Field Plane is refused for the same five house settings as the zodiacal method
                ' above.
                MsgBox("Progresji prymarnych Field Plane w programie AStrolog nie można zrobić dla horoskopu z nieznanym czasem oraz dla systemów domów Porfiriusza i Domów równych i całoznakowych" & vbCrLf & "Dla tych systemów domów obliczane są progresje prymarne Mundane i Field Plane", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf horoskop = "progrPryRze" And (sd = "Bez domów" Or sd = "Topocentryczne") Then
                ' Mundane uses a different refusal set: only Bez domów and Topocentryczne.
                MsgBox("Progresji prymarnych Mundane w programie AStrolog nie można zrobić dla horoskopu z nieznanym czasem oraz dla systemu domów Topocentrycznych" & vbCrLf & "Dla systemu domów Topocentrycznych obliczane są progresje prymarne zodiakalne i Field Plane", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            End If

        ElseIf ctr = 1 Then
            ' A radix chart with spb 0 is allowed only for the data types listed here. The
            ' "planetarny" suffix covers any type ending in it, and "ariusz" covers every type
            ' ending in it.
            If horoskop = "radix" And spb = 0 And nieradixc <> "Radix" And Strings.Left(nieradixc, 7) <> "Persona" And nieradixc <> "Poczęcie" And nieradixc <> "Horoskop efemerydalny" And Strings.Left(nieradixc, 9) <> "Zaćmienie" And Strings.Right(nieradixc, 10) <> "planetarny" And Strings.Left(nieradixc, 4) <> "Faza" And Strings.Right(nieradixc, 6) <> "ariusz" And Strings.Left(nieradixc, 9) <> "Progresje" And Strings.Left(nieradixc, 5) <> "Węzły" And Strings.Left(nieradixc, 7) <> "Relacja" Then
                ' Entering ctr = 1 stops every later ElseIf in the outer chain. This first test
                ' allows a radix chart with spb 0 only over the listed data labels. Any other
                ' label, including an empty one, is refused here.
                MsgBox("Horoskop radix może być wykonany tylko dla danych radixowych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf nieradixc = Nothing Then
                ' Nothing also matches an empty label. For a radix chart with spb 0, an empty
                ' label was already caught above, so this message appears for the other cases.
                MsgBox("Brak określenia typu danych, dla których wykreslony ma być horoskop", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf horoskop <> "radix" And Not (horoskop = "mundoskop" And nieradixc = "Ingres planetarny" Or nieradixc = "Radix" Or Strings.Left(nieradixc, 7) = "Persona" Or nieradixc = "Poczęcie" Or nieradixc = "Horoskop efemerydalny" Or Strings.Left(nieradixc, 9) = "Zaćmienie" Or Strings.Right(nieradixc, 10) = "planetarny" Or Strings.Left(nieradixc, 4) = "Faza" Or Strings.Right(nieradixc, 6) = "ariusz" Or Strings.Left(nieradixc, 9) = "Progresje" Or Strings.Left(nieradixc, 5) = "Węzły" Or nieradixc = "Kontakt" Or nieradixc = "Wektor chwili" Or nieradixc = "Relacja") Then
                ' A non-radix chart is accepted only over the data labels listed inside Not, which
                ' adds Kontakt, Wektor chwili and Relacja to the radix list. Every other label is
                ' refused.
                MsgBox("Ten horoskop nie może być wykonany do wprowadzonych z formularza danych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf horoskop = "jonas" And LCase(txtPlec.Text) <> "k" Then
                ' The sex box is compared in lower case, so "K" and "k" both pass.
                MsgBox("Cykl Jonasa ma sens tylko dla kobiety", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf (Strings.Right(horoskop, 6) = "ariusz" Or horoskop = "poczęcie") And cboDomy.Text = "Bez domów" Then
                ' cboDomy.Text "Bez domów" is the unknown-time setting used throughout these
                ' checks. Here it refuses every type ending in "ariusz" and the conception chart.
                MsgBox("Horoskop nie może być wykonany dla nieznanego czasu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf Strings.Left(horoskop, 7) = "gwiazdy" And Data.Value.Year > 4050 Then
                MsgBox("Data poza zakresem obliczeń pozycji gwiazd (zakres lat od -211 do 4050)", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf horoskop = "profekcja" And Trim(cboDomy.Text) = "Bez domów" Then
                ' Trim is applied here but not in the branches just above. A house box with
                ' surrounding spaces is refused only in this test.
                MsgBox("Horoskop profekcyjny nie może być wykonany dla nieznanego czasu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf (horoskop = "progrPryGou" Or horoskop = "progrOkresPryGou") And cboDomy.Text = "Bez domów" Then
                ' Gouchon progressions are tested first for unknown time. The house-system test
                ' and the latitude test below come after it in this order.
                MsgBox("Nie można wykreślić progresji prymarnych wg Gouchona dla horoskopu z nieznanym czasem", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf Strings.Left(horoskop, 8) = "arabskie" And cboDomy.Text = "Bez domów" Then
                MsgBox("Nie można wykreślić punktów arabskich dla horoskopu z nieznanym czasem", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf Strings.Left(horoskop, 10) = "planetoidy" And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
                MsgBox("Data poza zakresem obliczeń planetoid (zakres lat od 2 p.n.e. Do 2500)", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf (horoskop = "progrPryGou" Or horoskop = "progrOkresPryGou") And (sd <> "Placidus" And sd <> "Regiomontanus" And sd <> "Campanus") Then
                ' Only Placidus, Regiomontanus and Campanus pass, so a missing or other sd value
                ' is refused.
                MsgBox("Progresje prymarne wg Gouchona można robić jedynie w systemie domów Placidusa, Regiomontanusa lub Campanusa", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf (horoskop = "progrPryGou" Or horoskop = "progrOkresPryGou") And Math.Abs(bm) > 66 Then
                ' bm is the latitude in decimal degrees, negative for south, as built in
                ' txtNS_Leave. Abs covers both hemispheres. For example, 66° 30' S gives bm =
                ' -66.5 and Abs 66.5 > 66, so the chart is refused.
                MsgBox("Progresje prymarne wg Gouchona można robić jedynie Do koła podbiegunowego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            End If

        ElseIf ctr = 2 Then
            If nieradixc = "" Or nieradixc = "Projekt" Then
                ' A Projekt label can reach this point with empty place fields, because the ctr <
                ' 4 check exempts it. It is then refused here.
                MsgBox("Ten horoskop może być wykonany tylko dla horoskopu rzeczywistego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            End If

        ElseIf ctr = 3 Then
            If horoskop = "szukAspDom" And cboDomy.Text = "Bez domów" Then
                ' This is the only refusal for ctr 3. Other ctr 3 charts pass once the place
                ' checks above are met.
                MsgBox("Ten horoskop nie może być wykonany dla nieznanego czasu radixu", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            End If
        ElseIf (ctr = 4 Or horoskop = "tranzytypor") And (nieradixA <> "Radix" Or nieradixB <> "Radix") Then
            ' ctr values 0 to 3 never get this far, because their own branches end the chain. So
            ' "tranzytypor" is tested here only when ctr is above 3. Both memories must hold
            ' exactly "Radix".
            MsgBox("Ten horoskop można wykonać tylko dla dwóch horoskopów radixowych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 5 And Strings.Left(horoskop, 7) = "kontakt" And (Strings.Left(nieradixA, 7) = "Kontakt" Or Strings.Left(nieradixB, 7) = "Kontakt") Then
            ' A contact chart over contact data in either memory is refused before the lunar-node
            ' test, so that message takes priority.
            MsgBox("Horoskopu kontaktowego nie można wykonać Do innego horoskopu kontaktowego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 5 And Strings.Left(horoskop, 7) = "kontakt" And (nieradixA = "Węzły księżycowe" Or nieradixB = "Węzły księżycowe") Then
            ' A contact chart is refused when either memory holds "Węzły księżycowe".
            MsgBox("Tego horoskopu nie można wykonać dla innych horoskopów węzłów księżycowych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 5 And horoskop = "wektor" And Trim(cboDomy.Text) = "Bez domów" Then
            ' Trim means a house box padded with spaces still counts as unknown time for the
            ' vector chart.
            MsgBox("Horoskopu wektorowego nie można zrobić dla horoskopu z czasem nieznanym", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 5 And horoskop = "kontaktzegar" And Trim(cboDomy.Text) = "Bez domów" Then
            ' The contact clock is also barred from the comparison block below by its own
            ' condition, so this is its only time check for ctr 5.
            MsgBox("Zegara kontaktowego nie można zrobić dla horoskopu z czasem nieznanym", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
            Akcept = False
            Exit Sub
        ElseIf ctr = 4 Or ctr = 5 And horoskop <> "wektor" And horoskop <> "kontaktzegar" Or ctr = 6 Or ctr = 7 And (horoskop = "tranzytypor" Or horoskop = "kontaktTrzy") Or horoskop = "zestaw" And zest3 = True Then
            ' Adjective inserted into the messages below.
            If Strings.Left(horoskop, 7) = "kontakt" Then
                ' And binds tighter than Or, so this block takes ctr 4, ctr 5 except wektor and
                ' kontaktzegar, ctr 6, ctr 7 only for tranzytypor or kontaktTrzy, or zestaw with
                ' zest3 set. ctr 4 gets here only when both memories passed the Radix check above.
                wyraz = "kontaktowego"
            ElseIf horoskop = "relacja" Then
                wyraz = "relacyjnego"
            ElseIf horoskop = "zestaw" Then
                wyraz = "zestawieniowego"
            Else
                wyraz = "porównawczego"
            End If
            ' Both-missing is tested before each single one, so the message names every missing
            ' set. None of these branches exits, so the flags after End If are still set.
            If kontA = 0 And kontB = 0 Then
                MsgBox("Nie wprowadzono danych 1 i 2 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
            ElseIf kontA = 0 Then
                MsgBox("Nie wprowadzono danych 1 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
            ElseIf kontB = 0 Then
                MsgBox("Nie wprowadzono danych 2 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
            ElseIf kontC = 0 And horoskop = "kontaktTrzy" Then
                ' The third data set is checked only for kontaktTrzy. Other charts in this block
                ' use only the first two sets.
                MsgBox("Nie wprowadzono danych 3 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
            ElseIf (horoskop = "relacja" Or Strings.Left(horoskop, 7) = "kontakt") And (bezdomA = "t" Or bezdomB = "t") Then
                MsgBox("Horoskopu " & wyraz & " nie można zrobić dla horoskopu z czasem nieznanym", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                ' bezdomA and bezdomB are compared with "t". Either one set refuses relacja and
                ' every contact type.
                Akcept = False
            ElseIf horoskop <> "partner" And nieradixA = "Projekt" Or (horoskop = "relacja" Or Strings.Left(horoskop, 7) = "kontakt") And nieradixB = "Projekt" Then
                ' And binds tighter than Or. A Projekt in memory A is refused for every chart
                ' except partner, while a Projekt in memory B is refused only for relacja and
                ' contact types.
                MsgBox("Horoskopu " & wyraz & " nie można zrobić dla horoskopu projektowanego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
            ElseIf horoskop = "relacja" And Not ((nieradixA = "Radix" Or Strings.Right(nieradixA, 6) = "ariusz" Or Strings.Left(nieradixA, 3) = "Pow" Or nieradixA = "Tranzyty" Or nieradixA = "Poczęcie") And (nieradixB = "Radix" Or Strings.Right(nieradixB, 6) = "ariusz" Or Strings.Left(nieradixB, 3) = "Pow" Or nieradixB = "Tranzyty" Or nieradixB = "Poczęcie")) Then
                MsgBox("Horoskopu " & wyraz & " nie można zrobić dla horoskopu z czasem nieznanym", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                ' For relacja, each memory must be Radix, a type ending in "ariusz", a type
                ' starting with "Pow", Tranzyty or Poczęcie. One label outside that set refuses
                ' the chart.
                Akcept = False
            ElseIf horoskop = "partnerProg" And (nieradixA <> "Radix" Or nieradixB <> "Radix") Then
                MsgBox("Horoskopu porównawczy progresji sekundarnych można zrobić jedynie dla dwóch horoskopów natalnych", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
            ElseIf Not (yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław" Or yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa" Or yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków") Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                ' Set A must match one of three fixed records in all six fields: year, month, day,
                ' ggA, ffA and town. A mismatch in any field refuses the chart.
                Akcept = False
            ElseIf Not (yyB = 1982 And mmB = 9 And ddB = 27 And ggB = 12 And ffB = 12 And mtB = "Wrocław" Or yyB = 1987 And mmB = 3 And ddB = 12 And ggB = 7 And ffB = 23 And mtB = "Warszawa" Or yyB = 1985 And mmB = 12 And ddB = 3 And ggB = 3 And ffB = 41 And mtB = "Kraków") Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                ' Set B is tested only after A has matched, because of the ElseIf. A failing A
                ' therefore hides a failing B.
                Akcept = False
            End If
            ' Both flags become true only when A and B each match a sample record. They are set
            ' whether or not a branch above rejected the input.
            If (yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław" Or yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa" Or yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków") And (yyB = 1982 And mmB = 9 And ddB = 27 And ggB = 12 And ffB = 12 And mtB = "Wrocław" Or yyB = 1987 And mmB = 3 And ddB = 12 And ggB = 7 And ffB = 23 And mtB = "Warszawa" Or yyB = 1985 And mmB = 12 And ddB = 3 And ggB = 3 And ffB = 41 And mtB = "Kraków") Then
                ' Both flags are set together and are True only when A and B each match one of the
                ' fixed records. A refusal above does not stop them being set.
                opisporow = True
                opiskon = True
            Else
                opisporow = False
                opiskon = False
            End If
        ElseIf ctr = 7 Then
            ' Combinations are tested before single gaps, so the message lists every missing set.
            If kontA = 0 And kontB = 0 And kontC = 0 Then
                ' ctr 7 gets here only when the comparison block above did not take it, so
                ' horoskop is neither tranzytypor nor kontaktTrzy. The all-three gap is tested
                ' first, then the pairs, then the single sets.
                MsgBox("Nie wprowadzono danych 1, 2 i 3 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf kontA = 0 And kontB = 0 Then
                MsgBox("Nie wprowadzono danych 1 i 2 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf kontA = 0 And kontC = 0 Then
                MsgBox("Nie wprowadzono danych 1 i 3 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf kontB = 0 And kontC = 0 Then
                MsgBox("Nie wprowadzono danych 2 i 3 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf kontA = 0 Then
                MsgBox("Nie wprowadzono danych 1 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf kontB = 0 Then
                MsgBox("Nie wprowadzono danych 2 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf kontC = 0 Then
                MsgBox("Nie wprowadzono danych 3 dla horoskopu potrójnego", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            End If
            ' Each of the three data sets must match one of the sample records; the first failing
            ' set stops the checks.
            If Not (yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław" Or yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa" Or yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków") Then
                ' kontA, kontB and kontC are all nonzero here, because every gap combination above
                ' exits.
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf Not (yyB = 1982 And mmB = 9 And ddB = 27 And ggB = 12 And ffB = 12 And mtB = "Wrocław" Or yyB = 1987 And mmB = 3 And ddB = 12 And ggB = 7 And ffB = 23 And mtB = "Warszawa" Or yyB = 1985 And mmB = 12 And ddB = 3 And ggB = 3 And ffB = 41 And mtB = "Kraków") Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Akcept = False
                Exit Sub
            ElseIf Not (yy3 = 1982 And mm3 = 9 And dd3 = 27 And gg3 = 12 And ff3 = 12 And mt3 = "Wrocław" Or yy3 = 1987 And mm3 = 3 And dd3 = 12 And gg3 = 7 And ff3 = 23 And mt3 = "Warszawa" Or yy3 = 1985 And mm3 = 12 And dd3 = 3 And gg3 = 3 And ff3 = 41 And mt3 = "Kraków") Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                ' This is the last test in the method, so leaving without Exit Sub still ends the
                ' check with Akcept False.
                Akcept = False
            End If
        End If

    End Sub

End Class
