' Reads one chart record from the form into shared program state, computes its positions and
' stores the result in memory slot A. wprowadzA is the entry point: it either redraws the current
' chart or calls wprowadz, then, for transit-like chart kinds, copies the positions into the
' second set of arrays and computes aspects before calling pamiecA. wprowadz saves bw and lw, sets
' them for the computation and restores them both on its normal exit and on its error exit.
' Progression records take their date from fixed positions in the comment text and take their
' house cusps from the stored record instead of computing houses.
Partial Class frmDane
    Inherits System.Windows.Forms.Form

    Public WithEvents optPamiecA As System.Windows.Forms.RadioButton

    Sub wprowadz()
        ' bw and lw are saved here so they can be put back at both exits; bw is "*" while the
        ' chart is computed.
        Dim szBwBiezacaAstr As String = bw : bw = "*" : Dim szWpObecnaAstr As String = lw : wyraz = ""

        ' Only the first word is kept, so "Jan Maria" gives "Jan"; the surname is cut the same way
        ' below.
        For i As Short = 1 To Len(Trim(txtImie.Text))
            wyraz1 = Mid(Trim(txtImie.Text), i, 1)
            If wyraz1 = " " Then Exit For
            wyraz = wyraz & wyraz1
        Next i
        wyraz1 = wyraz : wyraz = ""
        For i As Short = 1 To Len(Trim(txtNazwisko.Text))
            wyraz2 = Mid(Trim(txtNazwisko.Text), i, 1)
            If wyraz2 = " " Then Exit For
            wyraz = wyraz & wyraz2
        Next i
        wyraz2 = wyraz : imienazw = wyraz1 & " " & wyraz2 : nazwimie = wyraz2 & " " & wyraz1 : imie = wyraz1 : nazwis = wyraz2
        d = Data.Value.Day : m = Data.Value.Month : y = Data.Value.Year : g = Czas.Value.Hour() : f = Czas.Value.Minute
        If liczSekundy Then skd = Czas.Value.Second Else skd = 0
        ' CByte throws on text that is not a whole number from 0 to 255, so the coordinate boxes
        ' must hold valid numbers.
        datkajul = vbNullString : sc = Trim(txtStrefa.Text) : mt = Trim(txtMiasto.Text) : ptw = Trim(txtPanstwo.Text) : l1m = CByte(txtDlugStopien.Text) : l2m = CByte(txtDlugMinuty.Text)
        ' Degrees and minutes become decimal degrees with west negative; 21° 30' W gives -(21 +
        ' 30/60) = -21.5.
        b1m = CByte(txtSzerStopien.Text) : b2m = CByte(txtSzerMinuty.Text) : dg = txtWE.Text : sg = txtNS.Text : lm = l1m + l2m / 60 : If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60 : If sg = "S" Then bm = -bm
        wspolrzgeogr() : sd = Trim(cboDomy.Text)
        ' Any house-system text not listed here falls through to "n".
        If sd = "Bez domów" Then bezdom = "t" Else If sd = "Równe od Asc" Then bezdom = "a" Else If sd = "Równe od MC" Then bezdom = "m" Else If sd = "Całoznakowe" Then bezdom = "c" Else bezdom = "n"
        ' If the label matches neither text, unic keeps its earlier value.
        If lblCzas.Text = "czas efemerydalny" Then unic = 0 Else If lblCzas.Text = "czas rzeczywisty" Then unic = 1
        osoba1 = Trim(txtImie.Text & " " & txtNazwisko.Text) : datybiez() : osoba2 = databiez : osoba3 = mt : If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)
        lw = "r" : typ = 1

        ' Progression records are recognised by the prefix of Osoby.imie, and its last letter
        ' selects the progression key.
        If Strings.Left(Osoby.imie, 20) = "Progresje sekundarne" Or Strings.Left(Osoby.imie, 19) = "Progresje tercjarne" Then

            If Strings.Right(Osoby.imie, 1) = "T" Then kluczSekTer = "Time" Else If Strings.Right(Osoby.imie, 1) = "N" Then kluczSekTer = "Naibod" Else If Strings.Right(Osoby.imie, 1) = "S" Then kluczSekTer = "Solar"

            wyraz = "" : kome1 = "" : kome2 = "" : kome3 = "" : komentarz = Trim(txtKomentarz.Text)
            ' Words are wrapped into up to three lines of at most 40 characters, filling each line
            ' before the next.
            For i As Short = 1 To Len(komentarz)
                If Mid(komentarz, i, 1) <> " " Then wyraz = wyraz & Mid(komentarz, i, 1) : Continue For
                If Len(kome1 & wyraz & " ") <= 40 And kome2 = "" Then kome1 = kome1 & wyraz & " " : wyraz = "" : Continue For
                If Len(kome2 & wyraz & " ") <= 40 And kome3 = "" Then kome2 = kome2 & wyraz & " " : wyraz = "" : Continue For
                If Len(kome3 & wyraz & " ") <= 40 Then kome3 = kome3 & wyraz & " " : wyraz = ""
            Next
            ' The last word has no space after it, so it is placed here after the loop.
            If wyraz <> vbNullString Then
                If Len(kome1 & wyraz) <= 40 And kome2 = vbNullString Then
                    kome1 = kome1 & wyraz
                ElseIf Len(kome2 & wyraz & " ") <= 40 And kome3 = "" Then
                    kome2 = kome2 & wyraz
                Else
                    kome3 = kome3 & wyraz
                End If : wyraz = ""
            End If

            komentarz = Trim(txtKomentarz.Text)
            If komentarz = vbNullString Then MsgBox("Błąd zapisu danych progresywnych, brak przeliczonego czasu progresji, usuń rekord", MsgBoxStyle.Exclamation, "Wprowadzanie danych do pamięci z formularza danych") : bw = szBwBiezacaAstr : lw = szWpObecnaAstr : Exit Sub
            ' The progressed date starts at character 29 of the comment; a ":" at 46 means seconds
            ' are present, otherwise ":00 GMT" is appended to the 17 characters.
            If Mid(komentarz, 46, 1) = ":" Then databiez = Mid(komentarz, 29, 24) Else databiez = Mid(komentarz, 29, 17) & ":00 GMT"
            ' The layout parsed is dd.mm.yyyy hh:mm:ss, with the zone forced to 0.
            y = CInt(Mid(databiez, 7, 4)) : m = CInt(Mid(databiez, 4, 2)) : d = CInt(Mid(databiez, 1, 2)) : g = CInt(Mid(databiez, 13, 2)) : f = CInt(Mid(databiez, 16, 2)) : skd = CInt(Mid(databiez, 19, 2)) : sc = "0"

            ' Cusps are stored with a decimal comma, which Val would not read as a decimal point.
            x(1) = Val(Osoby.dom1.Replace(",", "."))
            x(2) = Val(Osoby.dom2.Replace(",", "."))
            x(3) = Val(Osoby.dom3.Replace(",", "."))
            x(4) = Val(Osoby.dom4.Replace(",", "."))
            x(5) = Val(Osoby.dom5.Replace(",", "."))
            x(6) = Val(Osoby.dom6.Replace(",", "."))

            ' Cusps 7 to 12 are the opposites of 1 to 6, reduced to 0–360; 250 gives 430, which
            ' becomes 70.
            For i As Short = 7 To 12
                x(i) = x(i - 6) + 180
                x(i) = x(i) - 360 * Int(x(i) / 360)
            Next i
            ' Cusps are taken from the record, so domy is not called on this path.
            ascendent = x(1) : medc = x(10) : s(13) = ascendent : s(14) = medc : czasgw() : pozycje("")
        Else
            czasgw()
            If lw = "w" Or daneImie = "Węzły księżycowe" Then wezel() : sA(15) = omd
            domy("") : pozycje("")
        End If

        bw = szBwBiezacaAstr : lw = szWpObecnaAstr

        ' The summary line's layout depends on the record kind given by the first-name text.
        If Trim(txtImie.Text) = "Aspekt planetarny" Or Trim(txtImie.Text) = "Ingres planetarny" Or Strings.Left(txtImie.Text, 4) = "Faza" Or Strings.Left(txtImie.Text, 9) = "Zaćmienie" Or Strings.Left(txtImie.Text, 9) = "Solariusz" _
        Or Strings.Left(txtImie.Text, 9) = "Lunariusz" Or Strings.Left(txtImie.Text, 12) = "Planetariusz" Or Strings.Left(txtImie.Text, 7) = "Persona" Or Strings.Left(txtImie.Text, 9) = "Progresje" Or Strings.Left(txtImie.Text, 8) = "Poczęcie" Or Strings.Left(txtImie.Text, 7) = "Relacja" Then
            spis = Trim(txtImie.Text) & "  " & Trim(txtNazwisko.Text) & "  " & databiez & "  " & Trim(txtMiasto.Text)
        ElseIf Trim(txtImie.Text) = "Horoskop efemerydalny" Then
            spis = Trim(txtImie.Text) & "  " & databiez & "  " & Trim(txtMiasto.Text)
        ElseIf Strings.Left(Trim(txtImie.Text), 7) = "Kontakt" Then
            spis = Trim(txtImie.Text) & "  " & Trim(txtNazwisko.Text) & "  " & Trim(txtMiasto.Text)
        Else
            ' Personal records list the surname first.
            spis = Trim(txtNazwisko.Text) & "  " & Trim(txtImie.Text) & "  " & databiez & "  " & Trim(txtMiasto.Text)
        End If
    End Sub

    ' ----------------------------
    ' Wprowadzanie danych z formularza do pamięci A
    ' ----------------------------
    Sub wprowadzA()
        Me.Cursor = Cursors.WaitCursor

        ' With spb = 1 the current chart is drawn instead of reading the form; the form's chart is
        ' of the kind of its record (nieradixc), not of a chart (a return) drawn before.
        If spb = 1 Then wykreslbiezacy() Else nieradix = nieradixc : wprowadz()

        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "figuryTranzyt" Or horoskop = "persona" Then
            ' CInt(True) is -1, so with aspdom set 24 points are copied, otherwise 20.
            For i As Integer = 1 To 20 - 4 * CInt(aspdom)
                s1(i) = s(i) : w1(i) = w(i)
            Next i
            ' Points 25 to 27 are copied only when wysPla is set.
            If wysPla Then
                For i As Integer = 25 To 27
                    s1(i) = s(i) : w1(i) = w(i)
                Next i
            End If
            aspekty()
            For i As Byte = 1 To 20
                For j As Integer = 1 To 20 - 4 * CInt(aspdom)
                    ' In a chart without houses, aspects touching point 2, 13, 14 or any point
                    ' above 18 are zeroed.
                    If bezdom = "t" And (i = 2 Or i = 13 Or i = 14 Or i > 18 Or j = 2 Or j = 13 Or j = 14 Or j > 18) Then
                        avrad(i, j) = 0
                    Else
                        avrad(i, j) = av(i, j)
                    End If
                Next j
            Next i
        End If

        pamiecA()

        ' Shows the summary in slot A and selects its option button.
        txtPamiecA.Text = "  " & Trim(spis) : optPamiecA.Checked = True

        Me.Cursor = Cursors.Default
    End Sub


End Class
