' Two near-identical routines snapshot the form's current working values into two separate slots,
' the B fields and the C (or "3") fields, so two stored sets can be held at once. Each routine
' raises its own flag, copies the shared arrays and scalar values, derives signed decimal
' coordinates, shortens the text in txtNazwisko, and calls okreslNieradixc before reading
' nieradixc. It then picks up to three label strings from the prefix of txtImie. Several label
' branches use Exit Sub, so the spb block at the end runs only when no earlier branch has exited.
Partial Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Byte copies of f, g and skd, written only by pamiecC; the B slot stores the same values in
    ''' ffB, ggB and skdB instead.
    ''' </summary>
    Private ff3 As Byte, gg3 As Byte, skd3 As Byte
    ''' <summary>
    ''' Each flag is set to 1 by its own routine (kontB by pamiecB, kontC by pamiecC) and is never
    ''' cleared in this file.
    ''' </summary>
    Private kontB As Byte, kontC As Byte
    '*****************************Rozdzielenie kontroli*************************************
    Private Sub pamiecB()
        Dim znaki2 As String, i3 As Short
        ' Marks the B slot as filled before any copying starts.
        kontB = 1
        For i3 = 1 To 27
            sB(i3) = s(i3) : wB(i3) = w(i3) : kaB(i3) = ka(i3)
        Next            ' zapamiętywanie danych pobranych z client(2)
        For i3 = 1 To 12
            xB(i3) = x(i3)
        Next         ' zapamiętywanie danych pobranych z client(2)
        ' aya is kept only when ved is true; otherwise ayaB is forced to 0, so no earlier value
        ' survives.
        vedB = ved : If ved Then ayaB = aya Else ayaB = 0      ' odwołanie do klasy client(2)
        ' The extra copies are made only when horoskop$ starts with "harmon" or "okresharmon".
        ' Only the first 18 entries of s are copied here, against 27 above.
        If Strings.Left(horoskop$, 6) = "harmon" Or Strings.Left(horoskop$, 11) = "okresharmon" Then
            For i3 = 1 To 18
                sBhar(i3) = s(i3)
            Next 'zapamietanie po harmonizacji układu danych do suminx (systemu i)
            For i3 = 1 To 12
                xBhar(i3) = x(i3)
            Next         ' zapamiętywanie danych pobranych z client(2)
            bezdomBhar = bezdom : imienazwBhar = imienazw : nazwisBhar = nazwis
            osobaB1har = osoba1 : osobaB2har = osoba2 : osobaB3har = osoba3
        End If
        yyB = y : mmB = m : ddB = d : ggB = g : ffB = f : skdB = skd : scB = sc : mtB = mt
        ptwB = ptw : l1mB = l1m : l2mB = l2m : dgB = dg : b1mB = b1m : b2mB = b2m : sgB = sg
        lmB = l1mB + l2mB / 60 : If dgB = "W" Then lmB = -lmB
        bmB = b1mB + b2mB / 60 : If sgB = "S" Then bmB = -bmB
        ' When txtPlec is hidden, the stored value is the empty string rather than whatever text
        ' the box still holds.
        If txtPlec.Visible Then seksusB = LCase(txtPlec.Text) Else seksusB = ""
        bezdomB = bezdom : imienazwB = imienazw : nazwimieB = nazwimie : imieB = imie : nazwisB = nazwis
        ' Keeps the first word of the trimmed surname text. If a space appears before the last
        ' three characters, it appends that space, a second space, the next letter and a dot. For
        ' example, "Kowal Nowak" (length 11, space at 6, 6 < 9) gives "Kowal  N.", while "Kowal
        ' Xy" (space at 6, not < 6) gives just "Kowal". Empty text leaves znaki2 unassigned.
        For i2 As Short = 1 To Len(Trim(txtNazwisko.Text))
            If Mid(Trim(txtNazwisko.Text), i2, 1) <> " " Then
                znaki2 = znaki2 + Mid(Trim(txtNazwisko.Text), i2, 1)
            Else
                If i2 < Len(Trim(txtNazwisko.Text)) - 2 Then
                    znaki2 = znaki2 + Mid(Trim(txtNazwisko.Text), i2, 1) + " " + Mid(Trim(txtNazwisko.Text), i2 + 1, 1) + "."
                    Exit For
                Else
                    Exit For
                End If
            End If
        Next
        nazwisB = znaki2 : sdB = sd : jdB = jd : eB = ekl : lcradB = lcrad : lcproB = lcpro : jcproB = jcpro
        ' This call must come first, because nieradixB is read from nieradixc right after it.
        okreslNieradixc()
        nieradixB = nieradixc
        ' ir and ip are kept only for "Projekt"; otherwise they are zeroed, so values from an
        ' earlier snapshot do not linger.
        If nieradixB = "Projekt" Then irB = ir : ipB = ip Else irB = 0 : ipB = 0
        ' The first matching prefix wins. Each "Exit Sub" branch sets all three labels itself,
        ' using databiez and mt, and skips the spb block below.
        If Strings.Left(txtImie.Text, 9) = "Progresje" Then
            osobaB1 = Strings.Left(txtImie.Text, 13) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 9) = "Solariusz" Or Strings.Left(txtImie.Text, 9) = "Lunariusz" Or Strings.Left(txtImie.Text, 8) = "Persona " Then
            osobaB1 = Trim(txtImie.Text) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 12) = "Planetariusz" Then
            osobaB1 = Strings.Left(txtImie.Text, 15) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 8) = "Poczęcie" Then
            osobaB1 = Strings.Left(txtImie.Text, 8) + " " + Trim(txtNazwisko.Text) : osobaB2 = databiez : osobaB3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Aspekt planetarny" Then
            osobaB1 = Trim(txtNazwisko.Text) : osobaB2 = databiez : osobaB3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Ingres planetarny" Then
            osobaB1 = "Ingres " + Trim(txtNazwisko.Text) : osobaB2 = databiez : osobaB3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Węzły księżycowe" Then
            osobaB1 = "Węzły " + Trim(txtNazwisko.Text) : osobaB2 = databiez : osobaB3 = mt : Exit Sub
        ElseIf Strings.Left(txtImie.Text, 13) = "Faza Księżyca" Then
            osobaB1 = Trim(txtImie.Text) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 18) = "Zaćmienie Księżyca" Then
            osobaB1 = Strings.Left(txtImie.Text, 18)
        ElseIf Strings.Left(txtImie.Text, 16) = "Zaćmienie Słońca" Then
            osobaB1 = Strings.Left(txtImie.Text, 16)
        ElseIf txtImie.Text = "Horoskop efemerydalny" Then
            osobaB1 = txtImie.Text
        ElseIf (Strings.Left(txtImie.Text, 7) = "Kontakt" Or Strings.Left(txtImie.Text, 7) = "Relacja" Or Trim(txtImie.Text) = "Wektor chwili") And horoskopbiezacy Then
            Exit Sub
        ElseIf Strings.Left(txtImie.Text, 7) = "Kontakt" Then
            osobaB1 = Trim(txtImie.Text)
        ElseIf Strings.Left(txtImie.Text, 7) = "Relacja" Then
            osobaB1 = "Relacja " + Trim(txtNazwisko.Text)
        ElseIf Trim(daneImie) = "Wektor chwili" Then
            osobaB1 = "Wektor " + Trim(txtNazwisko.Text)
        Else
            osobaB1 = osoba1
        End If
        ' With spb = 1, the second and third labels depend on the nieradixc value set by
        ' okreslNieradixc. If it is none of the three listed kinds, they come trimmed from
        ' Biezacy.osobaA2 and osobaA3.
        If spb = 1 Then
            If nieradixc = "Kontakt" Then osobaB2 = Trim(txtNazwisko.Text) : osobaB3 = mt : Exit Sub
            If nieradixc = "Relacja" Then osobaB2 = databiez : osobaB3 = mt : Exit Sub
            If nieradixc = "Wektor chwili" Then osobaB2 = databiez : osobaB3 = mt : Exit Sub
            osobaB2 = Trim(Biezacy.osobaA2) : osobaB3 = Trim(Biezacy.osobaA3) : Exit Sub
        Else
            osobaB2 = osoba2 : osobaB3 = osoba3
        End If
    End Sub
    ''' <summary>
    ''' Mirrors pamiecB field for field into the C/"3" slot, with one addition: the
    ''' Solariusz/Lunariusz/Persona branch also sets osobaC2 and osobaC3.
    ''' </summary>
    Private Sub pamiecC()
        Dim znaki As String, i3 As Short
        ' Marks the C slot as filled before any copying starts.
        kontC = 1
        For i3 = 1 To 27
            s3(i3) = s(i3) : w3(i3) = w(i3) : kka3(i3) = ka(i3)
        Next            ' zapamiętywanie danych pobranych z client(2)
        For i3 = 1 To 12
            xx3(i3) = x(i3)
        Next         ' zapamiętywanie danych pobranych z client(2)
        ' As in pamiecB, ayaC is zeroed unless ved is true.
        vedC = ved : If ved Then ayaC = aya Else ayaC = 0      ' odwołanie do klasy client(2)
        ' Same condition as in pamiecB: 18 entries of s and 12 of x go into the C copies.
        If Strings.Left(horoskop$, 6) = "harmon" Or Strings.Left(horoskop$, 11) = "okresharmon" Then
            For i3 = 1 To 18
                sChar(i3) = s(i3)
            Next 'zapamietanie po harmonizacji układu danych do suminx (systemu i)
            For i3 = 1 To 12
                xChar(i3) = x(i3)
            Next         ' zapamiętywanie danych pobranych z client(2)
            bezdomChar = bezdom : imienazwChar = imienazw : nazwisChar = nazwis
            osobaC1har = osoba1 : osobaC2har = osoba2 : osobaC3har = osoba3
        End If
        ' gg3, ff3 and skd3 are the Byte fields declared at the top of this class.
        yy3 = y : mm3 = m : dd3 = d : gg3 = g : ff3 = f : skd3 = skd : sc3 = sc : mt3 = mt
        ptw3 = ptw : l1m3 = l1m : l2m3 = l2m : dg3 = dg : b1m3 = b1m : b2m3 = b2m : sg3 = sg

        ' Same sign rule as in pamiecB: for example, 21 and 30 give 21.5, or -21.5 for "W";
        ' latitude is negated for "S".
        lm3 = l1m3 + l2m3 / 60 : If dg3 = "W" Then lm3 = -lm3
        bm3 = b1m3 + b2m3 / 60 : If sg3 = "S" Then bm3 = -bm3
        If txtPlec.Visible Then seksusC = LCase(txtPlec.Text) Else seksusC = ""
        bezdom3 = bezdom : imienazw3 = imienazw : nazwimie3 = nazwimie : imie3 = imie : nazwis3 = nazwis
        ' Same shortening as in pamiecB, written into znaki and then stored in nazwis3.
        For i2 As Short = 1 To Len(Trim(txtNazwisko.Text))
            If Mid(Trim(txtNazwisko.Text), i2, 1) <> " " Then
                znaki = znaki + Mid(Trim(txtNazwisko.Text), i2, 1)
            Else
                If i2 < Len(Trim(txtNazwisko.Text)) - 2 Then
                    znaki = znaki + Mid(Trim(txtNazwisko.Text), i2, 1) + " " + Mid(Trim(txtNazwisko.Text), i2 + 1, 1) + "."
                    Exit For
                Else
                    Exit For
                End If
            End If
        Next
        nazwis3 = znaki : sd3 = sd : jd3 = jd : e3 = ekl : lcrad3 = lcrad : lcpro3 = lcpro : jcpro3 = jcpro
        ' Must precede the read of nieradixc into nieradix3.
        okreslNieradixc()
        nieradix3 = nieradixc
        ' ir3 and ip3 are zeroed unless the kind is "Projekt".
        If nieradix3 = "Projekt" Then ir3 = ir : ip3 = ip Else ir3 = 0 : ip3 = 0
        If Strings.Left(txtImie.Text, 9) = "Progresje" Then
            osobaC1 = Strings.Left(txtImie.Text, 13) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 9) = "Solariusz" Or Strings.Left(txtImie.Text, 9) = "Lunariusz" Or Strings.Left(txtImie.Text, 8) = "Persona " Then
            ' Only when osoba2 equals the trimmed surname text are osobaC2 and osobaC3 replaced
            ' with databiez and mt. This branch does not exit, so the spb block below can still
            ' overwrite them.
            osobaC1 = Trim(txtImie.Text) + " " + Trim(txtNazwisko.Text) : If osoba2 = Trim(txtNazwisko.Text) Then osobaC2 = databiez : osobaC3 = mt
        ElseIf Strings.Left(txtImie.Text, 12) = "Planetariusz" Then
            osobaC1 = Strings.Left(txtImie.Text, 15) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 8) = "Poczęcie" Then
            osobaC1 = Strings.Left(txtImie.Text, 8) + " " + Trim(txtNazwisko.Text) : osobaC2 = databiez : osobaC3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Aspekt planetarny" Then
            osobaC1 = Trim(txtNazwisko.Text) : osobaC2 = databiez : osobaC3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Ingres planetarny" Then
            osobaC1 = "Ingres " + Trim(txtNazwisko.Text) : osobaC2 = databiez : osobaC3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Węzły księżycowe" Then
            osobaC1 = "Węzły " + Trim(txtNazwisko.Text) : osobaC2 = databiez : osobaC3 = mt : Exit Sub
        ElseIf Trim(txtImie.Text) = "Poczęcie" Then
            osobaC1 = "Poczęcie " + Trim(txtNazwisko.Text) : osobaC2 = databiez : osobaC3 = mt : Exit Sub
        ElseIf Strings.Left(txtImie.Text, 13) = "Faza Księżyca" Then
            osobaC1 = Trim(txtImie.Text) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 18) = "Zaćmienie Księżyca" Then
            osobaC1 = Strings.Left(txtImie.Text, 18)
        ElseIf Strings.Left(txtImie.Text, 16) = "Zaćmienie Słońca" Then
            osobaC1 = Strings.Left(txtImie.Text, 16)
        ElseIf txtImie.Text = "Horoskop efemerydalny" Then
            osobaC1 = txtImie.Text
        ElseIf (Strings.Left(txtImie.Text, 7) = "Kontakt" Or Strings.Left(txtImie.Text, 7) = "Relacja" Or Trim(txtImie.Text) = "Wektor chwili") And horoskopbiezacy Then
            Exit Sub
        ElseIf Strings.Left(txtImie.Text, 7) = "Kontakt" Then
            osobaC1 = Trim(txtImie.Text)
        ElseIf Strings.Left(txtImie.Text, 7) = "Relacja" Then
            osobaC1 = "Relacja " + Trim(txtNazwisko.Text)
        ElseIf Trim(daneImie) = "Wektor chwili" Then
            osobaC1 = "Wektor " + Trim(txtNazwisko.Text)
        Else
            osobaC1 = osoba1
        End If
        ' Same selection as in pamiecB: for spb = 1, the label kind decides the second and third
        ' labels; otherwise osoba2 and osoba3 are copied.
        If spb = 1 Then
            If nieradixc = "Kontakt" Then osobaC2 = Trim(txtNazwisko.Text) : osobaC3 = mt : Exit Sub
            If nieradixc = "Relacja" Then osobaC2 = databiez : osobaC3 = mt : Exit Sub
            If nieradixc = "Wektor chwili" Then osobaC2 = databiez : osobaC3 = mt : Exit Sub
            osobaC2 = Trim(Biezacy.osobaA2) : osobaC3 = Trim(Biezacy.osobaA3) : Exit Sub
        Else
            osobaC2 = osoba2 : osobaC3 = osoba3
        End If
    End Sub
End Class
