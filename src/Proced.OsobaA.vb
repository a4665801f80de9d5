' These procedures prepare and print chart header text, working through shared module state rather
' than parameters or return values. odkodujTown rewrites each Towns text field in place, shifting
' every character by an offset keyed on bkod and its position. OkreślDataplik turns the codes in
' Biezacy.dataplik into Polish labels in wyraz, wyraz1 and wyraz2, chosen by the event type in
' Biezacy.nieradix. osobaA and interpretujPersone draw text on a Graphics through hprint and
' hlocate, and osobaA leaves its final cursor row in ow.
Imports System.Drawing.Printing
Imports System.Drawing
Partial Module Proced
    Public Sub odkodujTown()
        ' bkod is overwritten with its remainder, so the reduced value stays in module state after
        ' this call.
        bkod = bkod Mod 256
        Dim w As Integer, pom As Integer
        Dim wyraz As String
        wyraz = ""
        ' The counter w runs on across all fields (1-24, 25-49, 50-52, 53-54, 55, 56-57, 58-59,
        ' 60, 61-64), so each character's offset depends on its absolute position in one
        ' 64-character sequence.
        For w = 1 To 24
            ' Mid returns an empty string beyond the field's end, and Asc raises an error on it,
            ' so panstwo must hold at least 24 characters.
            pom = Asc(Mid(Towns.panstwo, w, 1))
            ' Mod binds tighter than +, so the added amount is (w + bkod) Mod 11, between 0 and
            ' 10; for example, bkod = 5 and w = 1 add 6, and w = 6 adds 0.
            pom = pom + (w + bkod) Mod 11

            wyraz = wyraz & Chr(pom)
        Next
        Towns.panstwo = wyraz
        wyraz = ""
        For w = 25 To 49
            ' miasto is read for 25 characters, so the position w - 24 runs from 1 to 25.
            pom = Asc(Mid(Towns.miasto, w - 24, 1))
            pom = pom + (w + bkod) Mod 11

            wyraz = wyraz & Chr(pom)
        Next
        Towns.miasto = wyraz
        wyraz = ""
        For w = 50 To 52
            pom = Asc(Mid(Towns.stopnieDlug, w - 49, 1))
            pom = pom + (w + bkod) Mod 11

            wyraz = wyraz & Chr(pom)
        Next
        Towns.stopnieDlug = wyraz

        wyraz = ""


        For w = 53 To 54
            pom = Asc(Mid(Towns.minutyDlug, w - 52, 1))
            pom = pom + (w + bkod) Mod 11
            wyraz = wyraz & Chr(pom)
        Next
        Towns.minutyDlug = wyraz

        wyraz = ""
        ' This single-character field has the fixed position 55 instead of a loop; szerGeog below
        ' uses position 60 the same way.
        pom = Asc(Mid(Towns.dlugGeog, 1, 1))
        pom = pom + (55 + bkod) Mod 11

        Towns.dlugGeog = Chr(pom)
        For w = 56 To 57
            pom = Asc(Mid(Towns.stopnieSzer, w - 55, 1))
            pom = pom + (w + bkod) Mod 11
            wyraz = wyraz & Chr(pom)
        Next
        Towns.stopnieSzer = wyraz
        wyraz = ""
        For w = 58 To 59
            pom = Asc(Mid(Towns.minutySzer, w - 57, 1))
            pom = pom + (w + bkod) Mod 11
            wyraz = wyraz & Chr(pom)
        Next
        Towns.minutySzer = wyraz
        wyraz = ""

        pom = Asc(Mid(Towns.szerGeog, 1, 1))
        pom = pom + (60 + bkod) Mod 11

        Towns.szerGeog = Chr(pom)
        For w = 61 To 64
            pom = Asc(Mid(Towns.tablica, w - 60, 1))
            pom = pom + (w + bkod) Mod 11
            wyraz = wyraz & Chr(pom)
        Next
        Towns.tablica = wyraz
    End Sub

    Public Sub OkreślDataplik()
        ' Only wyraz is cleared; wyraz1 and wyraz2 keep earlier values in the eclipse and phase
        ' branches.
        wyraz = vbNullString
        If Trim(Biezacy.nieradix) = "Aspekt planetarny" Then
            ' dataplik packs three two-digit codes: for "041002", kszu = 4, ld = 10 and lszu = 2,
            ' each converted implicitly from text.
            kszu = Left(Biezacy.dataplik, 2)
            lszu = Right(Trim(Biezacy.dataplik), 2)
            ld = Mid(Trim(Biezacy.dataplik), 3, 2)
            ' Aspect names take 10-character slots, so ld = 4 gives a start of 31 and the slot
            ' "Kwadratura"; Trim removes the padding.
            wyraz = Trim(Mid("KoniunkcjaPółsekstylSekstyl   KwadraturaTrygon    Kwinkunks Opozycja  PółkwintylKwintyl   Tredecyl  Bikwintyl Septyl    PółkwadratNonagon   Półtorakw.", 10 * ld - 9, 10))
            ' planetyy is read in 7-character slots: kszu = 2 starts at position 8.
            wyraz1 = Trim(Mid(planetyy, 7 * kszu - 6, 7))
            wyraz2 = Trim(Mid(planetyy, 7 * lszu - 6, 7))
        ElseIf Trim(Biezacy.nieradix) = "Ingres planetarny" Then
            ' CByte raises an error if the first two characters are not a number from 0 to 255.
            kszu = CByte(Left(Biezacy.dataplik, 2))
            If kszu = 1 Then
                wyraz1 = "Słońca"
            ElseIf kszu = 3 Then
                wyraz1 = "Merkurego"
            Else
                wyraz1 = Trim(Mid(planetyy, 7 * kszu - 6, 7))
            End If
            ' The "a" suffix is added for every index except 1, 3, 4, 6 and 12; indices 1 and 3
            ' already received full forms above.
            If kszu <> 1 And kszu <> 3 And kszu <> 4 And kszu <> 6 And kszu <> 12 Then wyraz1 = wyraz1 & "a"
            lszu = CByte(Right(Trim(Biezacy.dataplik), 2))
            ' An lszu outside 1 to 12 leaves wyraz2 with its previous value.
            If lszu = 1 Then
                wyraz2 = "Barana"
            ElseIf lszu = 2 Then
                wyraz2 = "Byka"
            ElseIf lszu = 3 Then
                wyraz2 = "Bliźnięta"

            ElseIf lszu = 4 Then
                wyraz2 = "Raka"
            ElseIf lszu = 5 Then
                wyraz2 = "Lwa"

            ElseIf lszu = 6 Then
                wyraz2 = "Pannę"
            ElseIf lszu = 7 Then
                wyraz2 = "Wagę"
            ElseIf lszu = 8 Then
                wyraz2 = "Skorpiona"
            ElseIf lszu = 9 Then
                wyraz2 = "Strzelca"
            ElseIf lszu = 10 Then
                wyraz2 = "Koziorożca"
            ElseIf lszu = 11 Then
                wyraz2 = "Wodnika"
            ElseIf lszu = 12 Then
                wyraz2 = "Ryby"
            End If

        ElseIf Trim(Biezacy.nieradix) = "Zaćmienie Księżyca" Then

            ' A code not listed below leaves wyraz empty, as cleared at the start.
            lk = CShort(Biezacy.dataplik)
            If lk = 1 Then
                wyraz = "Półcieniowe"
            ElseIf lk = 2 Then
                wyraz = "Częściowe"
            ElseIf lk = 3 Then
                wyraz = "Całkowite"
            End If

        ElseIf Trim(Biezacy.nieradix) = "Zaćmienie Słońca" Then
            lk = CShort(Biezacy.dataplik)
            If lk = 0 Then
                wyraz = "Częściowe"     'półcieniowe
            ElseIf lk = 1 Or lk = 2 Then
                wyraz = "Obrączkowe"
            ElseIf lk = 3 Then
                wyraz = "Całkowite"
            End If
        ElseIf Trim(Biezacy.nieradix) = "Faza Księżyca" Then
            lk = CShort(Biezacy.dataplik)
            If lk = 0 Then
                wyraz = "Nów"
            ElseIf lk = 1 Then
                wyraz = "I kwadra"
            ElseIf lk = 2 Then
                wyraz = "Pełnia"
            ElseIf lk = 3 Then
                wyraz = "III kwadra"
            End If
        End If
    End Sub

    Public Sub OkreślZmianę()
        Dim u As Byte
        ' The first index from 1 to spistem whose entry equals spistemat(0) is stored in bazka;
        ' with no match, bazka keeps its old value.
        For u = 1 To spistem
            If spistemat(u) = spistemat(0) Then
                bazka = u
                Exit For
            End If
        Next
    End Sub

    Public Sub osobaA(graph As System.Drawing.Graphics)
        'drukowanie osoby A
        If Right(horoskop, 6) = "ariusz" Or horoskop = "persona" Or Left(horoskop, 10) = "planetoidy" Or lw = "q" Or arab(0) Or lw = "g" Or gwiazda(0) Or
            lw = "o" Or lw = "j" Or lw = "h" Or lw = "t" And odkryj <> "figuryTranzyt" Or horoskop = "tmundoskop" Or ctr > 3 Or
            Left(horoskop, 6) = "profek" Or horoskop = "syzygia" Then
            ' In the condition above, And binds tighter than Or, so only lw = "t" is tied to the
            ' odkryj test; this branch prints the first person's lines, each followed by an empty
            ' hprint call.
            If osobaA1 <> vbNullString Then
                hprint(osobaA1, graph)
            ElseIf nieradixA <> vbNullString Then
                hprint(nieradixA, graph)
                If Left(horoskop, 7) = "partner" Or horoskop = "harmonpor" Or lw = "3" Then hprint("A", graph)
            End If
            hprint(vbNullString, graph)
            ' The column is reset to 1 on the current row before the optional second and third
            ' lines.
            hlocate(wiersz, 1)
            If osobaA2 <> vbNullString Then
                hprint(osobaA2, graph)
                hprint(vbNullString, graph)
            End If
            If osobaA3 <> vbNullString Then
                hprint(osobaA3, graph)
                hprint(vbNullString, graph)
            End If

            ow = wiersz
            ' ow records the row before these modes stop here; And again groups only lw = "h" with
            ' hw = "0".
            If lw = "o" Or lw = "j" Or lw = "q" Or arab(0) Or lw = "g" Or gwiazda(0) Or lw = "h" And hw = "0" Or Left(horoskop, 11) = "okresharmon" Then Exit Sub
        Else
            If osoba1 <> vbNullString Then
                hprint(osoba1, graph)
                hprint(vbNullString, graph)
            End If
            If osoba2 <> vbNullString Then     'ponieważ drugą osobą jest zawsze badany
                If odkryj = "figuryTranzyt" Then
                    hprint(osobaA1, graph)
                Else
                    hprint(osoba2, graph)
                End If

                If lw = "e" Then strefka(3, graph)

                hprint(vbNullString, graph)
            End If
            If osoba3 <> vbNullString Then
                If odkryj = "figuryTranzyt" Then
                    hprint(osobaA2, graph)
                Else
                    hprint(osoba3, graph)
                End If

                hprint(vbNullString, graph)
            End If

        End If
        ' For these modes, printing ends after the first person's block, with the row kept in ow.
        If horoskop = "wektor" Or horoskop = "kontaktzegar" Or horoskop = "profekcja" Or horoskop = "antiscia" Or typ = 2 Or lw = "e" Or Right(horoskop, 9) = "mundoskop" Or
        Right(horoskop, 6) = "ariusz" Or Left(horoskop, 10) = "planetoidy" Or lw = "h" And typ < 3 Or lw = "m" Or lw = "q" Or lw = "v" Or
            lw = "g" Or lw = "@" Or lw = "#" Or lw = "w" Or lw = "f" Then
            ow = wiersz : Exit Sub
        End If
        If nieradix = "Tranzyty" And Left(frmDane.txtNazwisko.Text, 11) = "Harmoniczna" Then Exit Sub
        If odkryj <> "figuryTranzyt" Then

            ' In this case one empty hprint call ends the routine, with no ampersand line and no
            ' update of ow.
            If spb = 1 And ctr < 4 Then
                hprint(vbNullString, graph) : Exit Sub
            End If

            If osobaB1 <> vbNullString Then
                ' The ampersand is indented by half the trimmed name length, rounded by CShort to
                ' even: 11 characters give 5.5, so 6 spaces, and 9 characters give 4.5, so 4
                ' spaces.
                hprint(Space(CShort(Len(Trim(osobaB1)) / 2)) & "&", graph)
            ElseIf nieradixB <> vbNullString Then
                hprint(Space(CShort(Len(Trim(nieradixB)) / 2)) & "&", graph)
            Else   'dla tranzytu wbudowanego
                hprint("      &", graph)
            End If
            hprint(vbNullString, graph)
            ' Full lines for person B are printed only when ctr exceeds 3.
            If ctr > 3 Then
                If osobaB1 <> vbNullString Then
                    If Left(horoskop, 7) = "partner" And Len(osobaB1) > 32 And (orient And Not drukuj And Not lupka) Then
                        ' wyraz is printed after skrocWpis is called, not osobaB1 itself.
                        skrocWpis(osobaB1, 32 And (orient And Not drukuj And Not lupka)) : hprint(wyraz, graph)
                    Else
                        hprint(osobaB1, graph)
                    End If
                    hprint(vbNullString, graph)

                ElseIf nieradixB <> vbNullString Then
                    hprint(nieradixB & " B", graph) : hprint(vbNullString, graph)
                End If
                If osobaB2 <> vbNullString Then hprint(osobaB2, graph) : hprint(vbNullString, graph)
                If osobaB3 <> vbNullString Then hprint(osobaB3, graph) : hprint(vbNullString, graph)
            End If

            'Jeżeli jest element wiekorteimieniowy C to go druku
            If ctr = 7 Or horoskop = "kontaktTrzy" Then
                If horoskop = "kontaktTrzy" Then
                    If osobaC1 <> vbNullString Then                 ' jezeli wpisano imie lub nazwisko osoby c1 wpisz je czyli wyzej wymienione
                        ' Here the indent is four fifths of the name length: 10 characters give 8
                        ' spaces.
                        hprint(Space(CShort(4 * Len(osobaC1) / 5)) & "&", graph)
                    ElseIf nieradix3 <> vbNullString Then
                        hprint(Space(CShort(4 * Len(nieradix3) / 5)) & "&", graph)
                    Else
                        hprint("      &", graph)
                    End If

                    hprint(vbNullString, graph)

                ElseIf lw = "3" Then
                    ' In VB, True converts to -1, so -8 * True adds 8: the column is 48 for
                    ' "tranzytypor" and 40 otherwise.
                    hlocate(1, 40 + -8 * (horoskop = "tranzytypor")) 'Wymaganie specjalne - pomocne compare i boole'ean i integer
                End If
                If osobaC1 <> vbNullString Then
                    hprint(osobaC1, graph)              ' osoba C1
                    hprint(vbNullString, graph)

                    ' After each printed line of person C, the column is set back to the C column
                    ' on the current row.
                    If lw = "3" Then hlocate(wiersz, 40 + -8 * (horoskop = "tranzytypor")) 'Wymaganie specjalne - pomocne compare i boole'ean i integer

                ElseIf nieradix3 <> vbNullString Then
                    hprint(nieradix3 & " C", graph) : hprint(vbNullString, graph)
                    If lw = "3" Then hlocate(wiersz, 40 + -8 * (horoskop = "tranzytypor")) 'Wymaganie specjalne - pomocne compare i boole'ean i integer

                End If
                If osobaC2 <> vbNullString Then
                    hprint(osobaC2, graph) : hprint(vbNullString, graph)
                    If lw = "3" Then hlocate(wiersz, 40 + -8 * (horoskop = "tranzytypor")) 'Wymaganie specjalne - pomocne compare i boole'ean i integer

                End If
                If osobaC3 <> vbNullString Then
                    hprint(osobaC3, graph) : hprint(vbNullString, graph)
                    If lw = "3" Then hlocate(wiersz, 40 + -8 * (horoskop = "tranzytypor")) 'Wymaganie specjalne - pomocne compare i boole'ean i integer

                End If
            End If
            ' ow keeps the row reached after all person blocks.
            ow = wiersz
        End If
    End Sub
    Public Sub interpretujPersone(graph As System.Drawing.Graphics)
        Dim x(0 To 12) As Double, g(0 To 12) As Double
        Dim l As String, d As Byte, G0 As Double
        l = "KSIĘŻYCA MERKUREGOWENUS    MARSA             JOWISZA  SATURNA  URANA    NEPTUNA  PLUTONA  "
        d = 1
        G0 = 0
        ' The angle of s(lszu) from Deklar.x(1) is wrapped into 0 to 360: s = 10 and x(1) = 350
        ' give -340 + 360 = 20.
        g(lszu) = s(lszu) - Deklar.x(1) - 360 * Int((s(lszu) - Deklar.x(1)) / 360)
        For W As Byte = 1 To 12
            ' For W = 12, (W = 12) is -1, so the index becomes 13 - 12 = 1 and the last span wraps
            ' to x(1); each x(W) is the span from cusp W to the next, taken modulo 360.
            x(W) = Deklar.x(W + 1 + 12 * (W = 12)) - Deklar.x(W)
            x(W) = x(W) - 360 * Int(x(W) / 360)
            ' With kondom = 0, G0 after step W is the sum x(1)..x(W). With kondom = 1, it is
            ' x(1)..x(W-1), because -(W > 1) is 1 for W > 1. The -(W = 1) term keeps the index at
            ' 1 when W is 1.
            G0 = G0 + (1 - kondom) * x(W) - (W > 1) * x(W - 1 - (W = 1)) * kondom
            ' d becomes the first W whose running total exceeds the wrapped angle.
            If g(lszu) < G0 Then d = W : Exit For
        Next
        ' If no total exceeded the angle, the house falls back to 1.
        If g(lszu) >= G0 Then d = 1

        AktForm = 1
        hSize(9.75)
        hName("Arial")
        hlocate(1, 30)
        ' Planet names take 9-character slots starting at 9 * lszu - 17, so lszu = 2 reads from
        ' position 1; an lszu of 1 gives a start below 1, which Mid rejects with an error.
        hprint("OSOBOWOŚĆ PLANETARNA " & Trim(Mid(l, 9 * (lszu - 1) - 8, 9)) & " W DOMU " & d.ToString, graph)
        hlocate(4, 45)
        hprint(osobaA1, graph)

        hlocate(1, 1)
        hSize(9)
        podglowka(graph)
        hprint(vbNullString, graph)
        hprint(vbNullString, graph)
        ' The text printed is chosen by the planet index lszu and the house d found above.
        hprint(persona(lszu, d), graph)
    End Sub

End Module
