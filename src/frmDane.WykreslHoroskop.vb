' Handles the button that plots a horoscope. It reads the person, place, date, time, coordinates
' and time zone from the form into shared variables. Based on the chosen kind in horoskop, it sets
' the chart count ctr and the type typ. It then calls jeden, dwa or trzy and shows frmAstrolog.
' MozliwoscWpisuMiast must accept the input first, and MozliwoscWykresleniaHoroskopu must accept
' it for most kinds, or the handler exits without plotting.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the value tetetka had on each click, saved before tetka is reloaded from txtTablica.
    ''' </summary>
    Dim tetetkazap As String

#Region "cmdWykreslHoroskop_Click"
    Private Sub cmdWykreslHoroskop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWykreslHoroskop.Click
        ' Any runtime error jumps to licznik1g, which passes handling to Proced.błąd.
        On Error GoTo licznik1g
        ptw = Trim(txtPanstwo.Text)
        ' mpol is "p" only when the country text is exactly "Polska" after trimming; any other
        ' text gives "z".
        If ptw = "Polska" Then mpol = "p" Else mpol = "z"
        MozliwoscWpisuMiast()
        If Akcept = True Then
            mt = Trim(txtMiasto.Text)
            ptw = Trim(txtPanstwo.Text)
            tetetkazap = tetetka
            tetka = Trim(txtTablica.Text)

            nowemiasto = False
            ' okreslNieradixc runs before the checks below because they read nieradixc.
            okreslNieradixc()
            ' ctr goes 4 to 7 for kinds that need more charts or people. Any other kind keeps the
            ' value ctr already had. For example, "kontaktTrzy" fails the "Trzy" test on the
            ' kontakt branch and reaches the ctr = 7 branch.
            If horoskop = "relacja" Then
                ctr = 4
            ElseIf (Strings.Left(horoskop, 7) = "kontakt" And (Strings.Right(horoskop, 4) <> "Trzy")) Or horoskop = "wektor" Then
                ctr = 5
            ElseIf horoskop = "partner" Or (horoskop = "zestaw" And (zestaw = 5 Or zest2 = True)) Then
                ctr = 6
            ElseIf (horoskop = "potrojny") Or (horoskop = "tranzytypor") Or (horoskop = "kontaktTrzy") Then
                ctr = 7
            End If

            ' Skips the plot-permission check only when horoskopbiezacy is True, spb = 1, and
            ' nieradixc is one of the listed kinds or prefixes. In every other case, a refusal
            ' from MozliwoscWykresleniaHoroskopu ends the handler.
            If Not (horoskopbiezacy = True And spb = 1 And (nieradixc = "Radix" Or nieradixc = "Poczęcie" Or nieradixc = "Horoskop efemerydalny" Or Strings.Left(nieradixc, 9) = "Zaćmienie" Or Strings.Right(nieradixc, 10) = "planetarny" Or nieradixc = "Faza Księżyca" Or Strings.Right(nieradixc, 6) = "ariusz" Or Strings.Left(nieradixc, 9) = "Progresje" Or Strings.Left(nieradixc, 7) = "Persona" Or Strings.Left(nieradixc, 5) = "Węzły" Or Strings.Left(nieradixc, 7) = "Kontakt" Or Strings.Left(nieradixc, 7) = "Relacja" Or Strings.Left(nieradixc, 6) = "Wektor")) Then
                MozliwoscWykresleniaHoroskopu()
                If Akcept = True Then
                Else : Exit Sub
                End If
            End If

            ' In this current-horoscope mode, ctr is forced to 0, so the later dispatch takes the
            ' jeden branch.
            If horoskopbiezacy = True And spb = 1 Then
                ctr = 0
                If nieradix = "Horoskop efemerydalny" Then txtNazwisko.Text = Trim(dataplik)
            End If

            nazwimie = Trim((txtNazwisko.Text)) & " " & Trim((txtImie.Text))
            y = Data.Value.Year : m = Data.Value.Month : d = Data.Value.Day
            g = Czas.Value.Hour : f = Czas.Value.Minute
            ' Seconds are used only when both liczSekundy and kal are True; otherwise skd is 0.
            If liczSekundy = True And kal = True Then
                skd = Czas.Value.Second
            Else : skd = 0
            End If

            ' Each branch of this chain covers a group of kinds that can be plotted only when the
            ' date, hour, minute and city match one of three fixed entries. Any other input shows
            ' the Demo message and exits before any computation.
            If (horoskop = "poczęcie" Or horoskop = "biorezonans" Or horoskop = "persona" Or horoskop = "mundoskop" Or horoskop = "planetariusz") And Not ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf (Strings.Left(horoskop, 7) = "szukAsp" Or Strings.Left(horoskop, 9) = "krysztaly" Or horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne") And Not ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf (Strings.Left(horoskop, 11) = "progrPryRze" Or Strings.Left(horoskop, 11) = "progrPryZod" Or Strings.Left(horoskop, 11) = "progrPryFie" Or horoskop = "domyGraficzne") And Not ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf (horoskop = "midpunktyRad" Or horoskop = "planetoidy" Or Strings.Left(horoskop, 8) = "arabskie" Or Strings.Left(horoskop, 7) = "gwiazdy") And Not ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf (horoskop = "profekcja" Or horoskop = "antiscia" Or horoskop = "firdaria" Or horoskop = "syzygia" Or horoskop = "animodar") And Not ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf (Strings.Left(horoskop, 6) = "harmon" Or horoskop = "wedyjska" Or horoskop = "zestaw" Or horoskop = "jonas" Or horoskop = "astrokar") And Not ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                MsgBox("Wybrany horoskop w wersji Demo można wykreślić jedynie dla osób umieszczonych w spisie Demo", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf horoskop = "tranzyty" And ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                opistran = True
            Else : opistran = False
            End If

            If horoskop = "progrSek" And ((y = 1982 And m = 9 And d = 27 And g = 12 And f = 12 And mt = "Wrocław") Or (y = 1987 And m = 3 And d = 12 And g = 7 And f = 23 And mt = "Warszawa") Or (y = 1985 And m = 12 And d = 3 And g = 3 And f = 41 And mt = "Kraków")) Then
                opisprog = True
            Else : opisprog = False
            End If

            ' When pixX is in 800–1279 and pixY is in 600–719, the chosen kind is replaced by
            ' "zegar" with lw = "z".
            If (pixX >= 800 And pixX < 1280) And (pixY >= 600 And pixY < 720) Then
                lw = "z"
                horoskop = "zegar"
                zegasp = False
            End If

            ' Choosing any kind other than "astrokar" clears jestastro and resets bmtx and bmty to
            ' 0.
            If horoskop <> "astrokar" And jestastro = True Then
                jestastro = False
                bmtx = 0
                bmty = 0
            End If

            If horoskop = "radix" Then nieradix = "Radix"
            wloz = True
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            ' Longitude is converted to decimal degrees and made negative for "W". For example,
            ' 17° 30' W gives 17 + 30/60 = 17.5, then −17.5.
            lm = l1m + l2m / 60
            If txtWE.Text = "W" Then lm = -lm
            lr = lm
            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            ' Latitude follows the same rule, made negative for "S".
            bm = b1m + b2m / 60
            If txtNS.Text = "S" Then bm = -bm
            br = bm
            sc = txtStrefa.Text : sr = sc : scdek = sc
            plec = txtPlec.Text
            komentarz = Trim((txtKomentarz.Text))

            ' A VB True equals −1, so each comparison adds its weight when it holds. The result is
            ' tpd = 1 for "tranzyty", 2 for any "progr…" kind, 3 for any "dyrek…" kind, and 0
            ' otherwise.
            tpd = -(horoskop = "tranzyty") - 2 * (Strings.Left(horoskop, 5) = "progr") - 3 * (Strings.Left(horoskop, 5) = "dyrek")

            imienazw = txtImie.Text & " " & txtNazwisko.Text
            nazwis = txtNazwisko.Text
            nazwimie = txtNazwisko.Text & " " & txtImie.Text

            ' This branch applies only to a plain radix whose nieradixc is none of the listed
            ' kinds. It chooses the house system, taking sysd when the combo is empty, and fills
            ' osoba1–osoba3 for display.
            If horoskop = "radix" And nieradixc <> "Poczęcie" And nieradixc <> "Radix" And nieradixc <> "Horoskop efemerydalny" And Strings.Left(nieradixc, 9) <> "Zaćmienie" And Strings.Right(nieradixc, 10) <> "planetarny" And nieradixc <> "Faza Księżyca" And Strings.Right(nieradixc, 6) <> "ariusz" And Strings.Left(nieradixc, 9) <> "Progresje" And Strings.Left(nieradixc, 5) <> "Węzły" Then
                If cboDomy.Text = "" Then sd = sysd Else sd = cboDomy.Text
                ' unic is left unchanged when the label shows neither text.
                If lblCzas.Text = "czas rzeczywisty" Then unic = 1 Else If lblCzas.Text = "czas efemerydalny" Then unic = 0
                osoba1 = txtImie.Text & " " & txtNazwisko.Text
                datybiez()
                osoba2 = databiez
                osoba3 = mt
                ' The country is added to the place only outside "Polska".
                If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)
            End If

            If Strings.Left(horoskop, 7) = "partner" Or Strings.Left(horoskop, 7) = "kontakt" Or horoskop = "relacja" Or horoskop = "wektor" Or horoskop = "harmonpor" Then
                sd = sysd
                ' With True = −1, partner and "harmonpor" give typ = 1 + 2 = 3, and the other
                ' kinds in this group give typ = 1.
                typ = 1 - 2 * (Strings.Left(horoskop, 7) = "partner" Or horoskop = "harmonpor")
            ElseIf horoskop = "potrojny" Or horoskop = "tranzytypor" Then
                sd = sysd
                typ = 4
            Else
                ' typ becomes 2 when ctr > 1 and 1 otherwise.
                typ = 1 - (ctr > 1)
            End If

            ' The order of these tests matters. "wektor" has ctr = 5 but goes to jeden because it
            ' is caught here first. "kontaktTrzy" has ctr = 7 but goes to dwa. A ctr of 4–6 goes
            ' to dwa, and a ctr of 7 goes to trzy.
            If ctr < 4 Or horoskop = "wektor" Or horoskop = "kontaktzegar" Then
                jeden()
            ElseIf ctr > 3 And ctr < 7 Or horoskop = "kontaktTrzy" Then
                dwa()
            ElseIf ctr = 7 Then
                trzy()
            End If

            ' The chart form is shown only after the selected calculation routine has returned.
            frmAstrolog.Show()
        Else
            Exit Sub
        End If
        Exit Sub
licznik1g:
        Call Proced.błąd()
    End Sub
#End Region

End Class
