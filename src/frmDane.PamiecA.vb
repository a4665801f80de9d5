' Copies the chart currently held in the form's shared fields into parallel "A" fields for later
' use. pamiecA copies positions and settings, fills harmonic or equatorial copies depending on
' horoskop, reduces the surname to one initial, and builds up to three label lines in
' osobaA1..osobaA3. It reads values left by earlier calculations, so it must run after them, and
' okreslNieradixc has to run before nieradixc is read. Several label cases leave the Sub early,
' which skips the spb-based choice of osobaA2 and osobaA3.
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Dim kontA As Byte

#End Region
#Region "Methods"

    Sub pamiecA()
        Dim nazwisko As String

        ' kontA is set before anything else, so it is 1 even when the Sub leaves early below.
        kontA = 1
        ' Index ranges are fixed: s, w and ka use 0..27 and x uses 1..12, so the source arrays
        ' must be at least that long.
        For i As Short = 0 To 27
            sA(i) = s(i)
            wA(i) = w(i)
            kaA(i) = ka(i)
        Next i
        For i As Short = 1 To 12
            xA(i) = x(i)
        Next i

        sA(0) = sA(0)
        sA(20) = sA(20)
        vedA = ved
        ' ayaA is 0 whenever ved is off, whatever aya holds.
        If ved Then
            ayaA = aya
        Else
            ayaA = 0
        End If
        ' Harmonic charts take this branch and, because of ElseIf, never get the equatorial
        ' coordinates below; only points 1..18 and x 1..12 go into the *Ahar copies.
        If Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon" Then
            For i As Short = 1 To 18
                sAhar(i) = s(i)
            Next i
            For i As Short = 1 To 12
                xAhar(i) = x(i)
            Next i
            bezdomAhar = bezdom
            imienazwAhar = imienazw
            nazwisAhar = nazwis
            osobaA1har = osoba1
            osobaA2har = osoba2
            osobaA3har = osoba3
        ElseIf Strings.Left(horoskop, 8) = "progrPry" Or
           (Strings.Left(horoskop, 8) = "progrSek" And kluczSekTer = "Solar") Or
            Strings.Left(horoskop, 13) = "progrOkresPry" Or
            horoskop = "mundoskop" Or
            horoskop = "tmundoskop" Or
            odkryj = "zestaw" Then
            For i As Short = 1 To 20
                ' When ved is set, s(i) is shifted by aya and wrapped into 0..360 for the
                ' calculation, then shifted back afterwards; Int floors, so negatives wrap too:
                ' s=350, aya=24 gives 374, then 14, and going back 14−24=−10 becomes 350.
                If ved Then
                    s(i) = s(i) + aya
                    s(i) = s(i) - 360 * Int(s(i) / 360)
                End If

                ' Skips point 16 and any point whose display switch is off. Points 6, 11, 12 and
                ' 17 are also skipped when y is outside −1..2500. y is the year of the chart
                ' being stored.
                If Not (i = 16 Or (i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 17 And Not wysChi) Or (i = 19 And Not wysVtx) Or (i = 20 And Not wysPkt) Or
                    ((i = 6 Or i = 11 Or i = 12 Or i = 17) And (y < -1 Or y > 2500))) Then
                    ' Only points 1, 2, 13, 14, 15, 18, 19 and 20 are recomputed here; points
                    ' 3..12 and 17 store whatever rek and ygrek already hold.
                    If i < 3 Or (i > 12 And i <> 17) Then
                        If i > 2 Then vaA(i) = 0
                        ' Declination from longitude s and latitude va with obliquity eps: the
                        ' sine is formed first, then Atan(y/Sqrt(1−y²)) turns it into the angle,
                        ' an arcsine that needs |y| below 1.
                        ygrek(i) = Math.Sin(va(i) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q)
                        ygrek(i) = Math.Atan(ygrek(i) / Math.Sqrt(1 - ygrek(i) * ygrek(i))) / q

                        ' Point 14 takes its right ascension straight from lc instead of from the
                        ' formula.
                        If i = 14 Then
                            rek(i) = lc
                        Else
                            x1 = Math.Cos(eps) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q) - Math.Sin(eps) * Math.Sin(va(i) * q)
                            y1 = Math.Cos(va(i) * q) * Math.Cos(s(i) * q)
                            rek(i) = Math.Atan(x1 / y1)
                            ' Quadrant fix-up: CShort(True) is −1, so a negative y1 adds pi, and a
                            ' negative x1 with positive y1 adds pi2; for example x1=1, y1=−1 gives
                            ' Atan(−1)=−pi/4, then +pi gives 3pi/4.
                            rek(i) = rek(i) - pi * CShort(y1 < 0)
                            rek(i) = rek(i) - pi2 * CShort(x1 < 0 And y1 > 0)
                            rek(i) = rek(i) / q
                        End If
                    End If
                    vaA(i) = va(i)
                    rekA(i) = rek(i)
                    ygrekA(i) = ygrek(i)
                End If

                If ved Then
                    s(i) = s(i) - aya
                    s(i) = s(i) - 360 * Int(s(i) / 360)
                End If
                ' obliczZD(i) leaves its result in the shared ZD, which is read right after the
                ' call; it runs for every i, skipped points included, with s already shifted back.
                If Strings.Right(horoskop, 9) = "mundoskop" Then
                    obliczZD(i)
                    sAmund(i) = ZD
                End If
            Next i
        End If
        ' Date, time and place fields are copied as one block; lmA and bmA are then built as
        ' decimal degrees, so 17 and 30 give 17.5, negated for W or S.
        yyA = y : mmA = m : ddA = d : ggA = g : ffA = f : skdA = skd : scA = sc : mtA = mt : ptwA = ptw : l1mA = l1m : l2mA = l2m : dgA = dg : b1mA = b1m : b2mA = b2m : sgA = sg
        lmA = l1mA + l2mA / 60
        If dgA = "W" Then lmA = -lmA
        bmA = b1mA + b2mA / 60
        If sgA = "S" Then bmA = -bmA
        ' The three fixed data sets switch the description flags on; with ctr = 3 only opistran is
        ' set and the other flags keep their values, and the Else branch leaves opistran as it
        ' was.
        If (typ = 1 And ctr = 1) And
          ((yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław") Or (yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa") Or
           (yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków")) Then
            opisradix = True
            opissabian = True
            opissolar = True
        ElseIf (typ = 1 And ctr = 3) And
            ((yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław") Or (yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa") Or
           (yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków")) Then
            opistran = True
        Else
            opisradix = False
            opissabian = False
            opissolar = False
        End If

        ' seksusA is empty when the sex field is hidden, otherwise its text in lower case.
        If txtPlec.Visible = True Then seksusA = LCase(txtPlec.Text) Else seksusA = ""

        bezdomA = bezdom
        imienazwA = imienazw
        nazwimieA = nazwimie
        imieA = imie
        nazwisA = nazwis

        'Redukcja nazwiska do inicjałów -----------------------------
        nazwisko = vbNullString   'wstepne czyszczenie
        ' Keeps the first word and adds the first letter of the next word plus a dot: "Jan
        ' Kowalski" becomes "Jan K.", while "Jan Ko" stays "Jan" because at most two characters
        ' follow the space; a name without spaces is copied whole.
        For i As Short = 1 To Len(Trim(txtNazwisko.Text))
            If Mid(Trim(txtNazwisko.Text), i, 1) <> " " Then
                nazwisko = nazwisko & Mid(Trim(txtNazwisko.Text), i, 1)
            Else
                If i >= Len(Trim(txtNazwisko.Text)) - 2 Then
                    Exit For
                Else
                    nazwisko = nazwisko & Mid(Trim(txtNazwisko.Text), i, 1) & Mid(Trim(txtNazwisko.Text), i + 1, 1) & "."
                    Exit For
                End If
            End If
        Next i
        nazwisA = nazwisko
        '--------------------------------------------------------------
        sdA = sd : jdA = jd : eA = ekl : lcradA = lcrad

        lcproA = lcpro : jcproA = jcpro
        ' nieradixc is set by okreslNieradixc, so this call must come before the read below and
        ' before the spb branch.
        Call okreslNieradixc()
        nieradixA = nieradixc

        ' ir and ip are kept only for Projekt charts; for any other kind slot A gets 0.
        If nieradixA = "Projekt" Then
            irA = ir : ipA = ip
        Else irA = 0 : ipA = 0
        End If
        osoba1 = osoba1 : osoba2 = osoba2 : osoba3 = osoba3
        osobaA1 = osobaA1 : osobaA2 = osobaA2 : osobaA3 = osobaA3
        ' The first label line is chosen by the prefix of the first-name field; order matters,
        ' since the Kontakt, Relacja and Wektor chwili test with horoskopbiezacy comes before
        ' their plain cases.
        If Strings.Left(txtImie.Text, 9) = "Progresje" Then
            osobaA1 = Strings.Left(txtImie.Text, 13) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 9) = "Solariusz" Or Strings.Left(txtImie.Text, 9) = "Lunariusz" Or Strings.Left(txtImie.Text, 8) = "Persona " Then
            osobaA1 = Trim(txtImie.Text) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 12) = "Planetariusz" Then
            osobaA1 = Strings.Left(txtImie.Text, 15) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 8) = "Poczęcie" Then
            osobaA1 = Strings.Left(txtImie.Text, 8) + " " + Trim(txtNazwisko.Text)
            osobaA2 = databiez : osobaA3 = mt
            ' These four kinds leave here with all three lines set, skipping the spb choice below.
            Exit Sub
        ElseIf Trim(txtImie.Text) = "Aspekt planetarny" Then
            osobaA1 = Trim(txtNazwisko.Text)
            osobaA2 = databiez : osobaA3 = mt
            Exit Sub
        ElseIf Trim(txtImie.Text) = "Ingres planetarny" Then
            osobaA1 = "Ingres " + Trim(txtNazwisko.Text)
            osobaA2 = databiez : osobaA3 = mt
            Exit Sub
        ElseIf Trim(txtImie.Text) = "Węzły księżycowe" Then
            osobaA1 = "Węzły " + Trim(txtNazwisko.Text)
            osobaA2 = databiez : osobaA3 = mt
            Exit Sub
        ElseIf Strings.Left(txtImie.Text, 13) = "Faza Księżyca" Then
            osobaA1 = Trim(txtImie.Text) + " " + Trim(txtNazwisko.Text)
        ElseIf Strings.Left(txtImie.Text, 18) = "Zaćmienie Księżyca" Then
            osobaA1 = Strings.Left(txtImie.Text, 18)
        ElseIf Strings.Left(txtImie.Text, 16) = "Zaćmienie Słońca" Then
            osobaA1 = Strings.Left(txtImie.Text, 16)
        ElseIf txtImie.Text = "Horoskop efemerydalny" Then
            osobaA1 = txtImie.Text
        ElseIf (Strings.Left(txtImie.Text, 7) = "Kontakt" Or Strings.Left(txtImie.Text, 7) = "Relacja" Or Trim(txtImie.Text) = "Wektor chwili") And horoskopbiezacy = True Then
            ' For a current chart these kinds leave all three label lines unchanged.
            Exit Sub
        ElseIf Strings.Left(txtImie.Text, 7) = "Kontakt" Then
            osobaA1 = Trim(txtImie.Text)
        ElseIf Strings.Left(txtImie.Text, 7) = "Relacja" Then
            osobaA1 = "Relacja " + Trim(txtNazwisko.Text)
        ElseIf Trim(daneImie) = "Wektor chwili" Then
            osobaA1 = "Wektor " + Trim(txtNazwisko.Text)
        Else
            osobaA1 = osoba1
        End If
        ' With spb = 1 the second and third lines depend on nieradixc: Kontakt takes the surname
        ' field, Relacja and Wektor chwili take databiez and mt, and any other kind copies
        ' Biezacy.
        If spb = 1 Then
            If nieradixc = "Kontakt" Then
                osobaA2 = Trim(txtNazwisko.Text) : osobaA3 = mt
            ElseIf nieradixc = "Relacja" Then
                osobaA2 = databiez : osobaA3 = mt
            ElseIf nieradixc = "Wektor chwili" Then
                osobaA2 = databiez : osobaA3 = mt
            Else
                osobaA2 = Trim(Biezacy.osobaA2) : osobaA3 = Trim(Biezacy.osobaA3)
            End If
        Else
            osobaA2 = osoba2 : osobaA3 = osoba3
        End If

    End Sub

#End Region

End Class
