' Loads one record of the current-chart data file into the module's shared globals for the code
' that uses them afterwards. It reads record number sbf and unpacks the record's fields into
' globals: date, place, house system, planet and previous-day longitudes, retrograde flags and
' house cusps. It then branches on the record's type text to set julian day values, person labels
' and the progression key. A Radix record is recomputed on the spot through czasgw, domy and
' pozycje, with bw, lw and typ overridden for the calls. Stored longitudes are then shifted by the
' ayanamsa when the record's zodiac flag differs from the current ved setting, and a one-line
' caption is assembled into spisbiez and spis.
Partial Module Proced
    Sub wykreslbiezacy()

        ' The record number comes from the shared sbf, and FileGet reads that record of the file
        ' open under BiezNum into objB.
        ObecnyRecord = sbf

        FileGet(BiezNum, objB, ObecnyRecord)  'Odczytanie pliku danych bieżących
        Biezacy = objB

        nieradix = Trim(Biezacy.nieradix)
        dataplik = Trim(Biezacy.dataplik)
        y = Biezacy.rok
        m = Biezacy.miesiac
        d = Biezacy.dzien
        g = Biezacy.godzina
        f = Biezacy.minuty
        skd = Biezacy.sekundy

        ' datybiez runs only when year, month and day are all positive, so a record with a zero
        ' date leaves whatever datybiez would set as it was.
        If y > 0 And m > 0 And d > 0 Then datybiez()

        mt = Trim(Biezacy.miasto)
        ptw = Trim(Biezacy.panstwo)
        l1m = Biezacy.stopnieDlug
        l2m = Biezacy.minutyDlug
        dg = Biezacy.dlugGeog
        b1m = Biezacy.stopnieSzer
        b2m = Biezacy.minutySzer
        sg = Biezacy.szerGeog
        tetka = Trim(Biezacy.tetka)

        ' Decimal longitude from degrees and minutes, negative for west: 21° 30' W gives 21 +
        ' 30/60 = 21.5, then -21.5. Latitude below follows the same rule, with south negative.
        lm = l1m + l2m / 60
        If dg = "W" Then lm = -lm

        bm = b1m + b2m / 60
        If sg = "S" Then bm = -bm

        sc = Trim(Biezacy.strefa)
        ' sd holds the house-system name, and the chain below reduces it to the one-letter bezdom
        ' code; any unmatched name, including an empty one, gives "n".
        sd = Trim(Biezacy.sysdom)

        ' Bez domów
        If sd = "Bez domów" Then
            bezdom = "t"
        ElseIf sd = "Równe od Asc" Then
            bezdom = "a"
        ElseIf sd = "Równe od MC" Then
            bezdom = "m"
        ElseIf sd = "Całoznakowe" Then
            bezdom = "c"
        Else
            bezdom = "n"
        End If

        unic = Biezacy.uni

        ' Val accepts only a period as decimal separator, so commas stored by a comma-decimal
        ' locale are turned into periods first; otherwise "123,45" would read as 123.
        s(1) = Val(Biezacy.planeta0.Replace(",", "."))
        s(2) = Val(Biezacy.planeta1.Replace(",", "."))
        s(3) = Val(Biezacy.planeta2.Replace(",", "."))
        s(4) = Val(Biezacy.planeta3.Replace(",", "."))
        s(5) = Val(Biezacy.planeta4.Replace(",", "."))
        s(6) = Val(Biezacy.planeta5.Replace(",", "."))
        s(7) = Val(Biezacy.planeta6.Replace(",", "."))
        s(8) = Val(Biezacy.planeta7.Replace(",", "."))
        s(9) = Val(Biezacy.planeta8.Replace(",", "."))
        s(10) = Val(Biezacy.planeta9.Replace(",", "."))
        s(11) = Val(Biezacy.planeta10.Replace(",", "."))
        s(12) = Val(Biezacy.planeta11.Replace(",", "."))
        s(13) = Val(Biezacy.planeta12.Replace(",", "."))
        s(14) = Val(Biezacy.planeta13.Replace(",", "."))
        s(15) = Val(Biezacy.planeta14.Replace(",", "."))
        s(16) = Val(Biezacy.planeta15.Replace(",", "."))
        s(17) = Val(Biezacy.planeta16.Replace(",", "."))
        ' s(18) is the point opposite s(15), wrapped into 0 to 360 with Int, which floors: s(15) =
        ' 200 gives 380 - 360*1 = 20. Stored values 17 and 18 go to slots 19 and 20.
        s(18) = s(15) + 180 - 360 * Int((s(15) + 180) / 360)
        s(19) = Val(Biezacy.planeta17.Replace(",", "."))
        s(20) = Val(Biezacy.planeta18.Replace(",", "."))

        w(1) = Val(Biezacy.wczoraj0.Replace(",", "."))
        w(2) = Val(Biezacy.wczoraj1.Replace(",", "."))
        w(3) = Val(Biezacy.wczoraj2.Replace(",", "."))
        w(4) = Val(Biezacy.wczoraj3.Replace(",", "."))
        w(5) = Val(Biezacy.wczoraj4.Replace(",", "."))
        w(6) = Val(Biezacy.wczoraj5.Replace(",", "."))
        w(7) = Val(Biezacy.wczoraj6.Replace(",", "."))
        w(8) = Val(Biezacy.wczoraj7.Replace(",", "."))
        w(9) = Val(Biezacy.wczoraj8.Replace(",", "."))
        w(10) = Val(Biezacy.wczoraj9.Replace(",", "."))
        w(11) = Val(Biezacy.wczoraj10.Replace(",", "."))
        w(12) = Val(Biezacy.wczoraj11.Replace(",", "."))
        w(13) = Val(Biezacy.wczoraj12.Replace(",", "."))
        w(14) = Val(Biezacy.wczoraj13.Replace(",", "."))
        w(15) = Val(Biezacy.wczoraj14.Replace(",", "."))
        w(16) = Val(Biezacy.wczoraj15.Replace(",", "."))
        w(17) = Val(Biezacy.wczoraj16.Replace(",", "."))
        ' The previous-day set w gets the same opposite point and the same slot shift.
        w(18) = w(15) + 180 - 360 * Int((w(15) + 180) / 360)
        w(19) = Val(Biezacy.wczoraj17.Replace(",", "."))
        w(20) = Val(Biezacy.wczoraj18.Replace(",", "."))
        ' Retrograde flags follow the numbering of s. Slots 15 to 17 reuse stored flags 9 to 11,
        ' the same ones as slots 10 to 12, and slot 18 copies slot 15, as its longitude mirrors
        ' s(15). Slots 13, 14, 19 and 20 are not assigned here and keep earlier values.
        ka(1) = Biezacy.retrogradacja0
        ka(2) = Biezacy.retrogradacja1
        ka(3) = Biezacy.retrogradacja2
        ka(4) = Biezacy.retrogradacja3
        ka(5) = Biezacy.retrogradacja4
        ka(6) = Biezacy.retrogradacja5
        ka(7) = Biezacy.retrogradacja6
        ka(8) = Biezacy.retrogradacja7
        ka(9) = Biezacy.retrogradacja8
        ka(10) = Biezacy.retrogradacja9
        ka(11) = Biezacy.retrogradacja10
        ka(12) = Biezacy.retrogradacja11
        ka(15) = Biezacy.retrogradacja9
        ka(16) = Biezacy.retrogradacja10
        ka(17) = Biezacy.retrogradacja11
        ka(18) = ka(15)

        x(1) = Val(Biezacy.dom0.Replace(",", "."))
        x(2) = Val(Biezacy.dom1.Replace(",", "."))
        x(3) = Val(Biezacy.dom2.Replace(",", "."))
        x(4) = Val(Biezacy.dom3.Replace(",", "."))
        x(5) = Val(Biezacy.dom4.Replace(",", "."))
        x(6) = Val(Biezacy.dom5.Replace(",", "."))
        x(7) = Val(Biezacy.dom6.Replace(",", "."))
        x(8) = Val(Biezacy.dom7.Replace(",", "."))
        x(9) = Val(Biezacy.dom8.Replace(",", "."))
        x(10) = Val(Biezacy.dom9.Replace(",", "."))
        x(11) = Val(Biezacy.dom10.Replace(",", "."))
        x(12) = Val(Biezacy.dom11.Replace(",", "."))

        ' A "Projekt" record carries ir and ip in its osobaB fields in place of the julian day and
        ' obliquity, which every other type loads here; several branches below reload jd anyway.
        If Trim(Biezacy.nieradix) = "Projekt" Then
            ir = Biezacy.osobaB1
            ip = Biezacy.osobaB2
        Else
            jd = Val(Biezacy.datajulianska.Replace(",", "."))
            ekl = Val(Biezacy.nachylenieEkl.Replace(",", "."))
        End If

        dataplik = Trim(Biezacy.dataplik)

        If Trim(Biezacy.nieradix) = "Radix" Then

            ' For a radix opened from the progression list, osoba1 comes from the stored label
            ' rather than from the name fields.
            If Left(daneImie, 9) = "Progresje" Then
                osoba1 = Trim(Biezacy.osobaA1)
            Else
                osoba1 = Trim(Biezacy.imie) + " " + Trim(Biezacy.nazwisko)
            End If

            ' Keeps only the first word of the first name: characters are collected until the
            ' first space, so "AB CD" gives "AB". The surname loop below works the same way, and
            ' each loop uses its result variable as scratch before storing the word in it.
            wyraz = ""
            For i As Short = 1 To Len(Trim(Biezacy.imie))
                wyraz1 = Mid(Trim(Biezacy.imie), i, 1)
                If wyraz1 = " " Then
                    Exit For
                Else
                    wyraz = wyraz + wyraz1
                End If
            Next
            wyraz1 = wyraz

            wyraz = ""
            For i As Short = 1 To Len(Trim(Biezacy.nazwisko))
                wyraz2 = Mid(Trim(Biezacy.nazwisko), i, 1)
                If wyraz2 = " " Then
                    Exit For
                Else
                    wyraz = wyraz + wyraz2
                End If
            Next
            wyraz2 = wyraz

            imienazw = wyraz1 + " " + wyraz2
            nazwimie = wyraz2 + " " + wyraz1
            imie = wyraz1
            nazwis = wyraz2
            ' The radix is computed from its data as wprowadz computes a person of a list: the
            ' later jobs on this record read its sidereal time and moment (lcrad, jdrad, jcpro),
            ' its obliquity and its planets' latitudes, right ascensions and declinations.
            Dim bwRadix As String = bw : bw = "*" : Dim lwRadix As String = lw : lw = "r" : typ = 1
            ' The calls run in this order. bw and lw go back to their saved values right after
            ' them, while typ stays at 1.
            czasgw() : domy("") : pozycje("")
            ' Computed in the zodiac now in use: the conversion below is for stored positions.
            Biezacy.ved = If(ved, "T", "F")
            bw = bwRadix : lw = lwRadix
            ' jd is reloaded from the record after the calls, so later steps see the stored julian
            ' day whatever the calls left in it.
            jd = Val(Biezacy.datajulianska.Replace(",", "."))

        ElseIf Left(Trim(Biezacy.nieradix), 9) = "Progresje" Then

            ' A progression record stores the radix julian day and sidereal time, which go to jpro
            ' and lcrad.
            jpro = Val(Biezacy.datajulrad.Replace(",", "."))
            lcrad = Val(Biezacy.czasgwiazdowyrad.Replace(",", "."))
            osoba1 = Trim(Biezacy.osobaA1)

            ' The last letter of dataplik selects the progression key: T gives Time, N gives
            ' Naibod and S gives Solar. Any other letter leaves kluczSekTer unchanged.
            If Right(Trim(Biezacy.dataplik), 1) = "T" Then
                kluczSekTer = "Time"
            ElseIf Right(Trim(Biezacy.dataplik), 1) = "N" Then
                kluczSekTer = "Naibod"
            ElseIf Right(Trim(Biezacy.dataplik), 1) = "S" Then
                kluczSekTer = "Solar"
            End If

        ElseIf Left(Biezacy.nieradix, 7) = "Persona" Then
            jdrad = Val(Biezacy.datajulrad.Replace(",", "."))
            jd = Val(Biezacy.datajulianska.Replace(",", "."))

        Else

            jd = Val(Biezacy.datajulianska.Replace(",", "."))
            ekl = Val(Biezacy.nachylenieEkl.Replace(",", "."))

        End If

        ' aya is needed whenever either side is sidereal, so datajul and ayanamsa run when the
        ' current setting or the record's flag is on. After the Radix branch the flag already
        ' equals the current setting.
        If (ved = True) Or (Biezacy.ved = "T") Then
            datajul()
            ayanamsa()
        End If

        ' Stored longitudes move into the current zodiac only when the two settings disagree:
        ' subtracting aya goes to sidereal and adding it goes back. Int floors, so negative
        ' results wrap: 10 - 24 = -14 gives -14 - 360*(-1) = 346.
        If ved = True And Biezacy.ved = "F" Then
            For i As Short = 1 To 20
                s(i) = s(i) - aya
                s(i) = s(i) - 360 * Int(s(i) / 360)
                w(i) = w(i) - aya
                w(i) = w(i) - 360 * Int(w(i) / 360)
            Next
            For i As Short = 1 To 12
                x(i) = x(i) - aya
                x(i) = x(i) - 360 * Int(x(i) / 360)
            Next
        ElseIf ved = False And Biezacy.ved = "T" Then
            For i As Short = 1 To 20
                s(i) = s(i) + aya
                s(i) = s(i) - 360 * Int(s(i) / 360)
                w(i) = w(i) + aya
                w(i) = w(i) - 360 * Int(w(i) / 360)
            Next
            For i As Short = 1 To 12
                x(i) = x(i) + aya
                x(i) = x(i) - 360 * Int(x(i) / 360)
            Next
        End If

        ' xrad takes the stored radix sidereal time only for a Solariusz chart shown as current,
        ' and only while blokPamA is off.
        If Left(nieradixc, 9) = "Solariusz" And horoskopbiezacy = True And blokPamA = False Then xrad = Val(Biezacy.czasgwiazdowyrad.Replace(",", "."))

        ' osoba1 to osoba3 get their labels by record type. The first matching branch wins, so the
        ' generic cases further down apply only to types not named above.
        If Left(Trim(Biezacy.nieradix), 9) = "Zaćmienie" Or Left(Trim(Biezacy.nieradix), 4) = "Faza" Then
            osoba1 = Trim(Biezacy.osobaA1)
            osoba2 = Trim(Biezacy.osobaA2)
            osoba3 = Trim(Biezacy.osobaA3)
        ElseIf Trim(Biezacy.nieradix) = "Aspekt planetarny" Or Trim(Biezacy.nieradix) = "Węzły księżycowe" Then
            osoba1 = Trim(Biezacy.osobaA1)
            osoba2 = Trim(Biezacy.osobaA2)
            osoba3 = Trim(Biezacy.osobaA3)
        ElseIf Trim(Biezacy.nieradix) = "Ingres planetarny" Then
            osoba1 = Trim(Biezacy.osobaA1)
            osoba2 = Trim(Biezacy.osobaA2)
            osoba3 = Trim(Biezacy.osobaA3)
            ' aw is set only for an ingress record; other branches leave it as it was.
            aw = "ingres"
        ElseIf Left(nieradix, 9) = "Progresje" Then
            osoba1 = Trim(Biezacy.osobaA1)
            osoba2 = Trim(Biezacy.osobaA2)
            osoba3 = Trim(Biezacy.osobaA3)
            ' With blokPamA on, the osobaA memory fields keep their current values instead of the
            ' stored ones.
            If blokPamA = True Then
            Else
                osobaA1 = Trim(Biezacy.osobaA1pam)
                osobaA2 = Trim(Biezacy.osobaA2pam)
                osobaA3 = Trim(Biezacy.osobaA3pam)
            End If
        ElseIf nieradix = "Radix" And Left(daneImie, 9) = "Progresje" Then
            ' For a radix opened from the progression list, the first 13 characters of the stored
            ' label are joined to daneNazwisko. The last letter of daneImie picks the key, with
            ' Time as the default when it is neither N nor S.
            osoba1 = Left(Biezacy.osobaA1, 13) + " " + Trim(daneNazwisko)
            osoba2 = Trim(Biezacy.osobaA2)
            osoba3 = Trim(Biezacy.osobaA3)
            If Right(Trim(daneImie), 1) = "N" Then
                kluczSekTer = "Naibod"
            ElseIf Right(Trim(daneImie), 1) = "S" Then
                kluczSekTer = "Solar"
            Else
                kluczSekTer = "Time"
            End If
        ElseIf Trim(nieradix) = "Solariusz" Or Trim(nieradix) = "Lunariusz" Or Trim(nieradix) = "Planetariusz" Then
            osoba1 = Trim(Biezacy.osobaA1)
            osoba2 = Trim(Biezacy.osobaA2)
            osoba3 = Trim(Biezacy.osobaA3)
            If blokPamA = True Then
            Else
                osobaA1 = Trim(Biezacy.osobaA1pam)
                osobaA2 = Trim(Biezacy.osobaA2pam)
                osobaA3 = Trim(Biezacy.osobaA3pam)
            End If
            osoba0 = Trim(daneImie) + " " + Trim(daneNazwisko)
            ' yp and mp keep this record's year and month.
            yp = y
            mp = m
        ElseIf horoskopbiezacy = True And (Trim(Biezacy.nieradix) = "Kontakt" Or Trim(Biezacy.nieradix) = "Relacja" Or Trim(Biezacy.nieradix) = "Wektor chwili") Then
            osoba1 = Trim(daneImie)
            osoba2 = Trim(daneNazwisko)
            osoba3 = mt
            osobaA1 = Trim(Biezacy.osobaA1)
            osobaA2 = Trim(Biezacy.osobaA2)
            osobaA3 = Trim(Biezacy.osobaA3)
            osobaB1 = Trim(Biezacy.osobaB1)
            osobaB2 = Trim(Biezacy.osobaB2)
            osobaB3 = Trim(Biezacy.osobaB3)
            frmDane.txtPamiecB.Text = Nothing
            ' For Relacja both moments are kept: jdA from the record's own julian day and jdB from
            ' its radix field.
            If nieradix = "Relacja" Then
                jdA = Val(Biezacy.datajulianska.Replace(",", "."))
                jdB = Val(Biezacy.datajulrad.Replace(",", "."))
            End If
        ElseIf (dataplik = "") And
                  ((Trim(Biezacy.imie) + Trim(Biezacy.nazwisko)) <> "") And
                  Trim(Biezacy.nieradix) <> "Radix" Then
            ' A record other than Radix that has no dataplik but does have a name is labelled with
            ' the full name.
            osoba2 = Trim(Biezacy.imie) + " " + Trim(Biezacy.nazwisko)
        ElseIf Trim(Biezacy.nieradix) <> "Radix" And
            Left(Trim(Biezacy.nieradix), 9) <> "Zaćmienie" And
            Left(Trim(Biezacy.nieradix), 4) <> "Faza" And
            Right(Trim(Biezacy.nieradix), 10) <> "planetarny" And
            Trim(Biezacy.nieradix) <> "Horoskop efemerydalny" And
            Left(Biezacy.nieradix, 7) <> "Persona" Then
            ' Types outside the excluded families use only the surname field.
            osoba2 = Trim(Biezacy.nazwisko)
        Else
            ' Radix and the excluded families fall through to here and show databiez with the
            ' city.
            osoba2 = databiez
            osoba3 = mt
        End If

        ' The caption is built only when the chart is current or spb is 1. Most branches follow
        ' the pattern label, d.m.y, h:m:s, city with two-space gaps; numbers are not zero-padded,
        ' so day 5, month 3 gives "5.3.". Branches test nieradixc first and then the record's own
        ' fields.
        If (horoskopbiezacy = True Or spb = 1) Then
            If Left(nieradixc, 7) = "Persona" Or Left(nieradixc, 9) = "Solariusz" Or
            Left(nieradixc, 9) = "Lunariusz" Or Left(nieradixc, 12) = "Planetariusz" Or
                Left(nieradixc, 9) = "Progresje" Then
                ' A Radix record inside these families is shown under daneImie and daneNazwisko;
                ' other records also carry their stored memory fields into osobaA1pam to
                ' osobaA3pam.
                If nieradix = "Radix" Then
                    spisbiez = Trim(daneImie) + " " + Trim(daneNazwisko) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                        Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                        Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
                Else
                    spisbiez = Trim(Biezacy.nieradix) + " " + Trim(Biezacy.dataplik) + "  " + Trim(Biezacy.nazwisko) + " " +
                        Trim(Biezacy.imie) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                        Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                        Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
                    osobaA1pam = Trim(Biezacy.osobaA1pam)
                    osobaA2pam = Trim(Biezacy.osobaA2pam)
                    osobaA3pam = Trim(Biezacy.osobaA3pam)
                End If
            ElseIf nieradixc = "Aspekt planetarny" Or nieradixc = "Ingres planetarny" Then
                spisbiez = Trim(osoba1) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            ElseIf Left(Trim(Biezacy.imie), 7) = "Persona" Or Left(Trim(Biezacy.imie), 9) = "Solariusz" Or
                Left(Trim(Biezacy.imie), 9) = "Lunariusz" Or Left(Trim(Biezacy.imie), 12) = "Planetariusz" Or
                Left(Trim(Biezacy.imie), 9) = "Progresje" Or Left(Trim(Biezacy.imie), 4) = "Faza" Or
                Left(Trim(Biezacy.imie), 9) = "Zaćmienie" Or Left(Trim(Biezacy.imie), 6) = "Aspekt" Or
                Left(Trim(Biezacy.imie), 6) = "Ingres" Then
                spisbiez = Trim(Biezacy.imie) + "  " + Trim(Biezacy.nazwisko) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            ElseIf Left(nieradixc, 4) = "Faza" Or Left(nieradixc, 9) = "Zaćmienie" Then
                ' wyraz still holds the first word of the surname if the Radix branch ran above.
                spisbiez = Trim(Biezacy.nieradix) + "  " + wyraz + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            ElseIf Trim(Biezacy.imie) = "Horoskop efemerydalny" Then
                spisbiez = Trim(Biezacy.imie) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            ElseIf Trim(Biezacy.imie) = "Węzły księżycowe" Then
                spisbiez = Trim(Biezacy.imie) + "  " + Trim(Biezacy.nazwisko) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            ElseIf nieradix = "Radix" And daneImie = "Poczęcie" Then
                spisbiez = Trim(Biezacy.imie) + "  " + Trim(Biezacy.nazwisko) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            ElseIf Left(Trim(daneImie), 7) = "Kontakt" Then
                ' The Kontakt, Wektor and Relacja captions use daneImie and daneNazwisko and show
                ' no time fields; Wektor and Relacja add databiez.
                spisbiez = Trim(daneImie) + "  " + Trim(daneNazwisko) + "  " + Trim(Biezacy.miasto)
            ElseIf Left(Trim(daneImie), 6) = "Wektor" Then
                spisbiez = Trim(daneImie) + "  " + Trim(daneNazwisko) + "-" + databiez + "  " + Trim(Biezacy.miasto)
            ElseIf Left(Trim(daneImie), 7) = "Relacja" Then
                spisbiez = Trim(daneImie) + "  " + Trim(daneNazwisko) + "  " + databiez + "  " + Trim(Biezacy.miasto)

            Else
                spisbiez = Trim(Biezacy.nieradix) + "  " + Trim(Biezacy.imie) + "  " + Trim(Biezacy.nazwisko) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                    Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                    Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
            End If
        Else ' Nie horoskop
            ' Outside a current chart the surname comes before the first name, unlike the default
            ' branch above.
            spisbiez = Trim(Biezacy.nieradix) + "  " + Trim(Biezacy.nazwisko) + "  " + Trim(Biezacy.imie) + "  " + Trim(Biezacy.dzien) + "." + Trim(Biezacy.miesiac) + "." +
                Trim(Biezacy.rok) + "  " + Trim(Biezacy.godzina) + ":" + Trim(Biezacy.minuty) + ":" +
                Trim(Biezacy.sekundy) + "  " + Trim(Biezacy.miasto)
        End If

        ' spis receives the finished caption, and odkryj is emptied.
        spis = spisbiez
        odkryj = ""

    End Sub


End Module
