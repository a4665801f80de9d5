' Builds, in the shared variable sciezynka, the full path under which the current chart or table
' is saved. It first picks a folder from the save mode: Word description, print image for another
' form, time-stamped screen copy, or picture/PDF folder. Then one long If/ElseIf chain, keyed on
' shared flags such as lw, horoskop, odkryj, aw, grafik and horoskopbiezacy, appends a descriptive
' file name that is mostly ended with ".pdf". A last step swaps that extension to ".docx" or
' ".png" for Word output and some screen copies. The caller must set all these shared values
' before the call and read sciezynka afterwards, since nothing is returned.
Option Strict Off
Option Explicit On
Partial Module Proced

    ''' <summary>
    ''' Takes no arguments: every input comes from module-level state, and the only output is
    ''' sciezynka. Each path of the folder step below overwrites it rather than appending. In the
    ''' ElseIf chain that follows, the first matching test wins. A combination that matches no test
    ''' leaves sciezynka holding only the folder, plus any time stamp or LUPA prefix.
    ''' </summary>
    Sub sciezkaPDF()
        ' Word output is tested before the form check, so with zapisDOC set a full name is built
        ' whatever form is active, and the path ends as .docx below.
        If zapisDOC = True Then
            ' Word descriptions always go to Opisy_Word, whatever pdf, lupa or kopiaAkt hold.
            sciezynka = Application.StartupPath + "\Opisy_Word\"
        Else
            ' The picture and PDF folders are written with "/": the path goes to libgdiplus
            ' (Bitmap.Save) or to the printer, which the path mapping of Mono does not reach.
            If forma <> "Frm1" Then
                ' For any form other than Frm1, the name is just formDruk appended to the picture
                ' folder.
                sciezynka = Application.StartupPath + "/Obrazy/" + formDruk
                ' Leaving here skips both the name chain and the extension step at the end, so
                ' whatever formDruk holds is the final path ending, with nothing added.
                Exit Sub
            Else
                ' Screen copies (kopiaAkt above zero) go to their own folder and start with a time
                ' stamp, so copies of the same chart made in different seconds get different
                ' names. The LUPA prefix below is not applied to them.
                If kopiaAkt > 0 Then
                    ' Stamp layout: two-digit year, then month and day, an underscore, then hour,
                    ' minute and second, and a trailing space before the chart name. Each of the
                    ' five parts is the two characters of ng starting at 2n+1. For example, at
                    ' 14:05:09 on day 12 of month 3 the stamp takes ng characters 7–8 (month 3),
                    ' 25–26 (day 12), "_", 29–30 (hour 14), 11–12 (minute 5) and 19–20 (second 9).
                    sciezynka = Application.StartupPath + "\Kopie ekranowe\" & Right(DateTime.Now.Year, 2) & Mid(ng, 2 * Now.Month + 1, 2) & Mid(ng, 2 * Now.Day + 1, 2) & "_" & Mid(ng, 2 * Now.Hour + 1, 2) & Mid(ng, 2 * Now.Minute + 1, 2) & Mid(ng, 2 * Now.Second + 1, 2) & " "
                Else
                    ' pdf chooses the separate PDF folder over the plain picture folder; both end
                    ' in a separator, so the name can be appended directly.
                    If pdf = True Then
                        sciezynka = Application.StartupPath + "/Obrazy_pdf/"
                    Else
                        sciezynka = Application.StartupPath + "/Obrazy/"
                    End If
                    ' The magnifier flag puts "LUPA " in front of the file name, because
                    ' everything below appends after it. The plain-radix test below also reads
                    ' lupa to pick the selected-aspect-lines name.
                    If lupa = True Then
                        sciezynka = sciezynka + "LUPA "
                    End If
                End If
            End If
        End If
        ' mundoskop and elekcja are excluded so that, with lw = "r", they fall through to their
        ' own branches further down. Any other horoskop value with lw = "r" is named inside this
        ' branch. That is why the fazy/zacma branch that follows applies only when lw is not "r".
        If lw = "r" And horoskop <> "mundoskop" And horoskop <> "elekcja" Then
            If horoskop = "horefemer" Then
                sciezynka = sciezynka + "Horoskop efemeryfalny " + databiezPDF + " " + mt + ".pdf"
            ElseIf horoskop = "horarna" Then
                sciezynka = sciezynka + "Horoskop horarny " + databiezPDF + " " + mt + ".pdf"
            ElseIf horoskop = "astrokar" Then
                ' The orb form needs all four conditions. For example, astropas with dokl = 0 and
                ' bw = "horoskop" skips it and is named by the coordinate branch two tests down.
                ' dokl is written with ToString, so dokl = 5 gives " orb 5° ".
                If odkryj = "astropas" And astrowyraz = "" And bw = "horoskop" And dokl > 0 Then
                    sciezynka = sciezynka + "Horoskop astrokartograficzny " + osoba1 + " orb " + dokl.ToString + "° " + databiezPDF + " " + mt + ".pdf"
                ElseIf odkryj = "astrokan" Then
                    sciezynka = sciezynka + "Horoskop astrokartograficzny " + osoba1 + " " + databiezPDF + " " + mt + ".pdf"
                ElseIf bw = "horoskop" Then
                    ' Coordinates are written as degrees, minutes and a side letter. Str puts a
                    ' leading space before non-negative numbers, and the minutes are the two
                    ' characters of ng at 2n+1, so l2m = 7 takes characters 15–16. dg and sg are
                    ' appended as they stand.
                    wyraz1 = Str(l1m) + "°" + Mid(ng, 2 * l2m + 1, 2) + "'" + dg
                    wyraz2 = Str(b1m) + "°" + Mid(ng, 2 * b2m + 1, 2) + "'" + sg
                    sciezynka = sciezynka + "Horoskop astrokartograficzny " + nagłówek + " " + wyraz1 + " " + wyraz2 + " " + databiezPDF + ".pdf"
                ElseIf bw = "astrokar" Then
                    ' Same coordinate text as the branch above, but without the nagłówek title and
                    ' without mt.
                    wyraz1 = Str(l1m) + "°" + Mid(ng, 2 * l2m + 1, 2) + "'" + dg
                    wyraz2 = Str(b1m) + "°" + Mid(ng, 2 * b2m + 1, 2) + "'" + sg
                    sciezynka = sciezynka + "Horoskop astrokartograficzny " + wyraz1 + " " + wyraz2 + " " + databiezPDF + ".pdf"
                End If
            ElseIf horoskop = "gwiazdy133" Then
                sciezynka = sciezynka + "Wybrane gwiazdy " + osoba1 + " " + databiezPDF + " " + mt + ".pdf"
            ElseIf horoskop = "arabskieTab" Then
                sciezynka = sciezynka + "Wybrane PA " + osoba1 + " " + databiezPDF + " " + mt + ".pdf"
            ElseIf odkryj = "" Or (lupa = True And odkryj = "linie") Then  'zwykłyRadix
                ' nieradixc equal to "Radix" adds a "Radix " prefix before any of the endings
                ' below, the derived, relocated and rectified ones included.
                If nieradixc = "Radix" Then sciezynka = sciezynka + "Radix "

                ' aw picks the derived-house, relocation or rectification name, each with its own
                ' suffix: the house number dom, mt, or databiezPDF.
                If aw = "e" Then
                    sciezynka = sciezynka + "derywacja " + nazwimie + " dom " + dom.ToString + ".pdf"
                ElseIf aw = "l" Then
                    sciezynka = sciezynka + "relokacja " + nazwimie + " " + mt + ".pdf"
                ElseIf aw = "r" Then
                    sciezynka = sciezynka + "rektyfikacja " + nazwimie + " " + databiezPDF + ".pdf"
                Else
                    ' Because this is tested before nieradixc, a magnifier view of selected lines
                    ' always uses nazwimie, even for a non-radix chart.
                    If lupa = True And odkryj = "linie" Then
                        sciezynka = sciezynka + nazwimie + " " + databiezPDF + " " + mt + " wybrane linie aspektów.pdf"
                    ElseIf nieradixc <> "Radix" Then
                        ' nieradixc is tested by prefix, and each Left length equals the literal
                        ' it is compared with, e.g. Left(nieradixc, 9) against "Progresje".
                        ' Progressions put the surname first and use sciezkaData. Phases,
                        ' eclipses, aspects and ingresses put the first name first. Anything else
                        ' puts the surname first, and both of these use databiezPDF.
                        If Left(nieradixc, 9) = "Progresje" Then
                            sciezynka = sciezynka + Trim(daneNazwisko) + " " + Trim(daneImie) + " " + sciezkaData + " " + mt + ".pdf"
                        ElseIf Left(nieradixc, 4) = "Faza" Or Left(nieradixc, 9) = "Zaćmienie" Or Left(nieradixc, 6) = "Aspekt" Or Left(nieradixc, 6) = "Ingres" Then
                            sciezynka = sciezynka + Trim(daneImie) + " " + Trim(daneNazwisko) + " " + databiezPDF + " " + mt + ".pdf"
                        Else
                            sciezynka = sciezynka + Trim(daneNazwisko) + " " + Trim(daneImie) + " " + databiezPDF + " " + mt + ".pdf"
                        End If
                    Else
                        sciezynka = sciezynka + nazwimie + " " + databiezPDF + " " + mt + ".pdf"
                    End If
                End If
            ElseIf odkryj = "figury" Then
                ' gFlag here and lk below are written with ToString, so no leading space appears
                ' between the title and the number.
                sciezynka = sciezynka + "Figury planetarne " + gFlag.ToString + " " + nazwimie + ".pdf"

            ElseIf odkryj = "dyspozytorzy" Then
                sciezynka = sciezynka + "Dyspozytorzy " + gFlag.ToString + " " + nazwimie + ".pdf"

            ElseIf odkryj = "sabiany" Then
                sciezynka = sciezynka + "Symbole sabiańskie " + nazwimie + ".pdf"
            ElseIf odkryj = "stopLeon" Then
                sciezynka = sciezynka + "Stopnie zodiakalne_" + lk.ToString + " " + nazwimie + ".pdf"
            End If
        ElseIf horoskop = "fazy" Or horoskop = "zacma" Then
            If horoskopbiezacy = True Then
                sciezynka = sciezynka + Trim(daneImie) + " " + Trim(daneNazwisko) + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + osoba1 + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf lw = "p" Then
            ' Both partner-progression names carry kluczSekTer and databiezPDF before the two
            ' names joined by " & "; only odkryj = "doradixu" selects the progression-to-radix
            ' title.
            If horoskop = "partnerProg" Then  'progresje sekundarne do partnera
                If odkryj = "doradixu" Then  'synastria progresji 2Ato Br
                    sciezynka = sciezynka + "Porównanie progresji sekundarnych A do radixu B_klucz " + kluczSekTer + " " + databiezPDF + " " + nazwimieA + " & " + nazwimieB + ".pdf"
                Else                         'synastria progresji 2A do 2B
                    sciezynka = sciezynka + "Porównanie progresji sekundarnych_klucz " + kluczSekTer + " " + databiezPDF + " " + nazwimieA + " & " + nazwimieB + ".pdf"
                End If
            Else
                sciezynka = sciezynka + "Porównanie " + nazwimieA + " & " + nazwimieB + ".pdf"
            End If
        ElseIf lw = "3" Then
            sciezynka = sciezynka + "Horoskop potrójny " + nazwimieA + " & " + nazwimieB + " & " + nazwimie3 + ".pdf"
        ElseIf lw = "k" Then
            ' wektor, kontaktzegar and kontaktTrzy have full names of their own. Every other
            ' horoskop value builds "Kontakt " plus an optional arc or age qualifier, so an
            ' unlisted value still gets a name, with no qualifier.
            If horoskop = "wektor" Then
                sciezynka = sciezynka + "Wektor chwili " + nazwimieA + " & " + databiezPDF + " " + mt + ".pdf"
            ElseIf horoskop = "kontaktzegar" Then
                sciezynka = sciezynka + "Zegar kontaktowy " + nazwimieA + " & " + databiezPDF + " " + mt + ".pdf"
            ElseIf horoskop = "kontaktTrzy" Then
                sciezynka = sciezynka + "Kontakt trzech osób " + nazwimieA + " & " + nazwimieB + " & " + nazwimie3 + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Kontakt "
                If horoskop = "kontaktKrot" Then
                    sciezynka = sciezynka + "po krótszym łuku "
                ElseIf horoskop = "kontaktStar" Then
                    sciezynka = sciezynka + "od osoby starszej "
                ElseIf horoskop = "kontaktMlod" Then
                    sciezynka = sciezynka + "od osoby młodszej "
                End If
                sciezynka = sciezynka + nazwimieA + " & " + nazwimieB + " " + mt + ".pdf"
            End If
        ElseIf lw = "n" Then 'relacja
            sciezynka = sciezynka + "Relacja " + nazwimieA + " & " + nazwimieB + " " + mt + ".pdf"
        ElseIf lw = "w" Then
            ' horoskopbiezacy selects nazwis over nazwimieA; the same choice recurs in the
            ' conception, solar, lunar, planetary and persona branches.
            If horoskopbiezacy = True Then
                sciezynka = sciezynka + "Węzły księżycowe " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Węzły księżycowe " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf lw = "#" Then
            If horoskopbiezacy = True Then
                sciezynka = sciezynka + "Poczęcie " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
            ElseIf horoskop = "doradixu" Then
                sciezynka = sciezynka + "Poczęcie do radixu " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Poczęcie " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf lw = "%" Then
            ' Trim is applied to the joined name, so an empty first or last name leaves no stray
            ' space at either end.
            sciezynka = sciezynka + "Projekt " + Trim(nazwiskoproj + " " + imieproj) + " " + databiezPDF + " " + mt + ".pdf"
        ElseIf lw = "e" Then            'przestrzeń
            sciezynka = sciezynka + "Przestrzeń lokalna " + nazwimieA + ".pdf"
        ElseIf horoskop = "mundoskop" Then
            ' Left(osoba1, 17) tests for the 17-character prefix "Ingres planetarny". Such charts
            ' use osoba1 itself; others use nazwimieA.
            If Left(osoba1, 17) = "Ingres planetarny" Then
                sciezynka = sciezynka + "Mundoskop " + osoba1 + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Mundoskop " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf horoskop = "tmundoskop" Then
            sciezynka = sciezynka + "tMundoskop " + databiezPDF + " " + mt + " & " + nazwimie + ".pdf"
        ElseIf lw = "s" Then
            If horoskopbiezacy = True Then
                ' y.ToString gives the year with no leading space, so one literal space separates
                ' it from the title.
                sciezynka = sciezynka + "Solariusz " + y.ToString + " " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Solariusz " + y.ToString + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf lw = "l" Then
            If horoskopbiezacy = True Then
                ' The month name is the 11-character field of miesiac at 11m−10, trimmed, so m = 3
                ' takes characters 23–33. Str(y) supplies its own leading space, e.g. Str(2024) is
                ' " 2024", so no literal space is needed before the year.
                sciezynka = sciezynka + "Lunariusz " + Trim(Mid(miesiac, 11 * m - 10, 11)) + Str(y) + " " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Lunariusz " + Trim(Mid(miesiac, 11 * m - 10, 11)) + Str(y) + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf horoskop = "planetariusz" Then
            If horoskopbiezacy = True Then
                ' planetyy is read as 7-character fields, so Val(bewu) = 4 takes characters 22–28.
                ' bewu must start with a number of at least 1, because Val returns 0 for text and
                ' Mid rejects a start below 1.
                sciezynka = sciezynka + "Planetariusz " + Trim(Mid(planetyy, 7 * Val(bewu) - 6, 7)) + Str(y) + " " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Planetariusz " + Trim(Mid(planetyy, 7 * Val(bewu) - 6, 7)) + Str(y) + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf horoskop = "persona" Then
            If horoskopbiezacy = True Then
                sciezynka = sciezynka + "Persona " + Trim(Mid(planetyy, 7 * Val(bewu) - 6, 7)) + " " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
            Else
                sciezynka = sciezynka + "Persona " + Trim(Mid(planetyy, 7 * Val(bewu) - 6, 7)) + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
            End If

        ElseIf horoskop = "midpunktyRad" Then
            ' sortuj marks the zodiacal ordering; the same flag also switches the harmonic
            ' midpoint names further down.
            If sortuj = True Then
                sciezynka = sciezynka + "Midpunkty sortowane zodiakalnie " + nazwimieA + ".pdf"
            Else
                sciezynka = sciezynka + "Midpunkty " + nazwimieA + ".pdf"
            End If
            'planetoidy

        ElseIf horoskop = "planetoidy" Then
            sciezynka = sciezynka + "Planetoidy radix " + nazwimieA + ".pdf"
        ElseIf horoskop = "planetoidyTran" Then
            sciezynka = sciezynka + "Tranzyty planetoid " + databiezPDF + " " + nazwimieA + ".pdf"
        ElseIf lw = "q" Then
            sciezynka = sciezynka + "Punkty arabskie  " + nazwimieA + ".pdf"
        ElseIf lw = "g" Then
            sciezynka = sciezynka + "Gwiazdy stałe " + nazwimieA + ".pdf"


        ElseIf horoskop = "profekcja" Then
            sciezynka = sciezynka + "Horoskop profekcyjny lat " + zet.ToString + " " + nazwimieA + ".pdf"
        ElseIf horoskop = "profeksol" Then
            sciezynka = sciezynka + "Solariusz profekcyjny " + ysol.ToString + " " + nazwimieA + ".pdf"
        ElseIf horoskop = "antiscia" Then
            sciezynka = sciezynka + "Antiscia " + nazwimieA + ".pdf"
        ElseIf horoskop = "syzygia" Then
            sciezynka = sciezynka + "Syzygia " + nazwimieA + ".pdf"
        ElseIf horoskop = "animodar" Then
            sciezynka = sciezynka + "Animodar " + nazwimieA + ".pdf"

        ElseIf horoskop = "elekcja" Then
            sciezynka = sciezynka + "Horoskop elekcyjny " + databiezPDF + " " + mt + ".pdf"
        ElseIf horoskop = "pusty" And odkryj = "Elekcja" Then
            sciezynka = sciezynka + "Analiza elekcyjna "
            If syt = 1 Then
                sciezynka = sciezynka + "Zawarcie małżeństwa"
            ElseIf syt = 2 Then
                sciezynka = sciezynka + "Sprawa sądowa"
            ElseIf syt = 3 Then
                sciezynka = sciezynka + "Kupno_Sprzedaż nieruchomości"
            ElseIf syt = 4 Then
                sciezynka = sciezynka + "Kupno_Sprzedaż samochodu"
            ElseIf syt = 5 Then
                sciezynka = sciezynka + "Przeprowadzka"
            ElseIf syt = 6 Then
                sciezynka = sciezynka + "Rozpoczęcoe działalności gospodarczej"
            ElseIf syt = 7 Then
                sciezynka = sciezynka + "Operacja chirurgiczna_kosmetyczna"
            End If
            ' sciezkaData and mt follow for every syt value.
            sciezynka = sciezynka + " " + sciezkaData + " " + mt + ".pdf"
        ElseIf lw = "f" Then
            ' The aw tests come first, each with its own extra condition. So horoskop values such
            ' as godzinaplanetarna or aspekty are named only when no earlier aw test matched.
            If aw = "1" And grafik = True Then
                sciezynka = sciezynka + "Efemerydy graficzne " + sciezkaData + ".pdf"
            ElseIf aw = "2" And horoskop = "efemedyn" Then
                sciezynka = sciezynka + "Efemerydy dynamiczne " + databiezPDF + " " + mt + ".pdf"
            ElseIf aw = "2" And horoskop = "aspefedyn" Then
                sciezynka = sciezynka + "Aspekty efemerydalne dynamiczne " + databiezPDF + " " + mt + ".pdf"
            ElseIf aw = "2" And horoskop = "aspektyEfemGraf" Then
                ' pew indexes planetyy like bewu does: pew = 2 takes characters 8–14.
                sciezynka = sciezynka + "Aspekty efemerydalne graficzne " + Trim(Mid(planetyy, 7 * pew - 6, 7)) + " " + sciezkaData + ".pdf"
            ElseIf aw = "8" And odkryj = "Elekcja" Then
                sciezynka = sciezynka + "Analiza elekcyjna " + Trim(Mid(miesiac, 11 * m - 10, 11)) + Str(y) + " " + mt + ".pdf"
            ElseIf aw = "9" Then
                sciezynka = sciezynka + "Agnihotra" + Str(y) + " " + mt + ".pdf"
            ElseIf aw = "11" Then
                sciezynka = sciezynka + "Tattwy" + Str(y) + " " + mt + ".pdf"
            ElseIf aw = "14" Then
                sciezynka = sciezynka + "Cykle deklinacyjne " + sciezkaData + ".pdf"
            ElseIf aw = "18" Then 'nowe
                sciezynka = sciezynka + "Cykle szerokości " + sciezkaData + ".pdf"
            ElseIf aw = "15" Then
                ' bw holds a number here. CByte converts it and throws if the text is not numeric
                ' or lies outside 0–255.
                sciezynka = sciezynka + "Wschody i Zachody - " + Trim(Mid(planetyy, 7 * CByte(bw) - 6, 7)) + Str(y) + " " + mt + ".pdf"
            ElseIf horoskop = "godzinaplanetarna" Then
                sciezynka = sciezynka + "Godziny planetarne " + Trim(Mid(miesiac, 11 * m - 10, 11)) + Str(y) + " " + mt + ".pdf"
            ElseIf horoskop = "aspekty" Then
                If horoskopbiezacy = True Then
                    sciezynka = sciezynka + Trim(daneImie) + " " + Trim(daneNazwisko) + " " + databiezPDF + " " + mt + ".pdf"
                Else
                    ' ld picks the aspect label from one of two fixed-width tables. Values 1–7
                    ' index 10-character fields of aspektyD, so ld = 3 takes characters 21–30.
                    ' Values 8 and above index 17-character fields of aspektyM from ld − 7, so ld
                    ' = 9 takes characters 18–34.
                    If ld < 8 Then
                        ' The two planets come from kszu and lszu in planetyy, joined by a hyphen
                        ' after the aspect label.
                        sciezynka = sciezynka + "Aspekt planetarny " + Trim(Mid(aspektyD, 10 * ld - 9, 10)) + " " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(planetyy, 7 * lszu - 6, 7)) + " " + databiezPDF + " " + mt + ".pdf"
                    Else
                        sciezynka = sciezynka + "Aspekt planetarny " + Trim(Mid(aspektyM, 17 * (ld - 7) - 16, 17)) + " " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(planetyy, 7 * lszu - 6, 7)) + " " + databiezPDF + " " + mt + ".pdf"
                    End If
                End If
            ElseIf horoskop = "ingresy" Then
                If horoskopbiezacy = True Then
                    sciezynka = sciezynka + Trim(daneImie) + " " + Trim(daneNazwisko) + " " + databiezPDF + " " + mt + ".pdf"
                Else
                    ' Here lszu indexes znakZodiaku in 10-character fields, e.g. lszu = 2 takes
                    ' characters 11–20.
                    sciezynka = sciezynka + "Ingres planetarny " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(znakZodiaku, 10 * lszu - 9, 10)) + " " + databiezPDF + " " + mt + ".pdf"
                End If
            ElseIf horoskop = "krysztaly" Then
                ' The name is built without an extension first, because the year range and
                ' retrograde note are appended afterwards.
                If ld < 8 Then
                    sciezynka = sciezynka + "Tabela i linie aspektów efemerydalnych " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(aspektyD, 10 * ld - 9, 10)) + "-" + Trim(Mid(planetyy, 7 * lszu - 6, 7))
                Else
                    sciezynka = sciezynka + "Tabela i linie aspektów efemerydalnych " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(aspektyM, 17 * (ld - 7) - 16, 17)) + "-" + Trim(Mid(planetyy, 7 * lszu - 6, 7))
                End If
                ' For kszu below 3, or equal to 15, 16 or 18, no retrograde note is written; other
                ' kszu values add "z retrogr" or "bez retrogr" from retro. Str(yp) brings its own
                ' space, so yp = 2000 and yk = 2010 end the name with " 2000-2010.pdf".
                If kszu < 3 Or kszu = 15 Or kszu = 16 Or kszu = 18 Then
                    sciezynka = sciezynka + Str(yp) + "-" + yk.ToString + ".pdf"
                Else
                    If retro = True Then
                        sciezynka = sciezynka + " z retrogr" + Str(yp) + "-" + yk.ToString + ".pdf"
                    Else
                        sciezynka = sciezynka + " bez retrogr" + Str(yp) + "-" + yk.ToString + ".pdf"
                    End If
                End If
            ElseIf horoskop = "taniec" Then
                ' lszu = 0 means a single planet; any other lszu names both planets.
                If lszu = 0 Then
                    sciezynka = sciezynka + "Taniec planety - " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + ".pdf"
                Else
                    sciezynka = sciezynka + "Taniec planet - " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + " i " + Trim(Mid(planetyy, 7 * lszu - 6, 7)) + ".pdf"
                End If
            ElseIf horoskop = "biodynamika" Then
                ' yp uses ToString here, unlike the Str(yp) above, so the literal space before it
                ' is needed.
                sciezynka = sciezynka + "Kalendarz biodynamiczny " + yp.ToString + " " + mt + " zodiak " + zodtyp + ".pdf"
            End If
        ElseIf lw = "z" Then
            ' The double clock appends both mt and mtpo, joined by an underscore.
            If odkryj = "2zegary" Then
                sciezynka = sciezynka + "Zegar astrologiczny podwójny " + databiezPDF + " " + mt + "_" + mtpo + ".pdf"
            Else
                sciezynka = sciezynka + "Zegar astrologiczny " + databiezPDF + " " + mt + ".pdf"
            End If
        ElseIf lw = "h" Then
            ' Harmonic names are built in three passes: a title from horoskop, with doradixu
            ' counted as natal; a part from hw and har; then an ending from horoskop. A horoskop
            ' value outside the listed ones adds no title.
            If horoskop = "harmon" Or horoskop = "doradixu" Then
                sciezynka = sciezynka + "Horoskop harmoniczny natalny - "
            ElseIf horoskop = "harmonpor" Then
                sciezynka = sciezynka + "Horoskop harmoniczny partnerski - "
            ElseIf horoskop = "harmontra" Then
                sciezynka = sciezynka + "Horoskop harmoniczny tranzytowy - "
            ElseIf horoskop = "harmondyr" Then
                sciezynka = sciezynka + "Horoskop harmoniczny dyrekcyjny - "
            ElseIf horoskop = "harmondyrpry" Then
                sciezynka = sciezynka + "Horoskop harmoniczny dyrekcyjny prymarny - "
            ElseIf horoskop = "harmondyrsol" Then
                sciezynka = sciezynka + "Horoskop harmoniczny dyrekcyjny łuku solarnego - "
            End If
            ' hw = "0" names the diagram sets: odkryj = "diagram" means harmonics 1–12, any other
            ' odkryj means 13–24. Every other hw starts with "harm" so the number can follow.
            If hw = "0" Then
                If odkryj = "diagram" Then
                    sciezynka = sciezynka + "diagramy harm 1-12 "
                Else
                    sciezynka = sciezynka + "diagramy harm 13-24 "
                End If

            Else
                sciezynka = sciezynka + "harm"
            End If


            ' Str(har) gives the leading space, so har = 5 with hw = "2" yields "harm 5 "; the
            ' midpoint variants depend on odkryj and sortuj.
            If hw = "2" Then
                If odkryj = "midpunktysort" Then
                    If sortuj = True Then
                        sciezynka = sciezynka + Str(har) + " midpunkty sortowane wg stopni "
                    Else
                        sciezynka = sciezynka + Str(har) + " midpunkty sortowane wg planet "
                    End If
                ElseIf odkryj = "kółka" Then
                    sciezynka = sciezynka + Str(har) + " planety w midpunktach "
                Else
                    sciezynka = sciezynka + Str(har) + " "
                End If
            ElseIf hw = "1" Then   'frakcyjna
                ' For har = 5, fractional harmonics read "harm ułamkowa 5 " followed by sdh and a
                ' space, and doradixu adds "do radixu ". hw values other than "0", "1" and "2"
                ' leave only "harm".
                sciezynka = sciezynka + " ułamkowa" + Str(har) + " " + sdh + " "
                If horoskop = "doradixu" Then
                    sciezynka = sciezynka + "do radixu "
                End If
            End If


            ' The ending depends on horoskop. Synastry adds both names, natal adds nazwimieA, and
            ' transits add databiezPDF and mt. The three direction types, matched by the
            ' 9-character prefix "harmondyr", add dzienbiezPDF.
            If horoskop = "harmonpor" Then  'synastria
                sciezynka = sciezynka + nazwimieA + " & " + nazwimieB + ".pdf"

            ElseIf horoskop = "harmon" Then
                sciezynka = sciezynka + nazwimieA + ".pdf"

            ElseIf Left(horoskop, 9) = "harmondyr" Then
                sciezynka = sciezynka + " " + dzienbiezPDF + " " + nazwimieA + ".pdf"
            ElseIf horoskop = "harmontra" Then
                sciezynka = sciezynka + " " + databiezPDF + " " + mt + " " + nazwimieA + ".pdf"

            End If
        ElseIf Left(horoskop, 11) = "okresharmon" Then
            If odkryj = "graf" And odkryjold = "midpunkty" Then
                If horoskop = "okresharmon" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne tranzyty planet do midpunktów radix - harm" + Str(har)
                Else
                    sciezynka = sciezynka + "Harmoniczne graficzne dyrekcje planet do midpunktów radix - harm" + Str(har)
                End If
            ElseIf odkryj = "graf" And odkryjold = "planety" Then
                If horoskop = "okresharmontra" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne tranzyty planet do planet radix - harm" + Str(har)
                ElseIf horoskop = "okresharmondyrpry" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne dyrekcje prymarne planet do planet radix - harm" + Str(har)
                ElseIf horoskop = "okresharmondyrsol" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne dyrekcje łuku solarnego planet do planet radix - harm" + Str(har)
                End If
            ElseIf odkryj = "graf" And odkryjold = "koniunkcje" Then
                If horoskop = "okresharmontra" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne koniunkcje tranzytowe planety " + Trim(Mid(planetyy, 7 * pew - 6, 7)) + " z midpunktami radix - harm" + Str(har)
                ElseIf horoskop = "okresharmondyrpry" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne koniunkcje dyrekcyjne prymarne planety " + Trim(Mid(planetyy, 7 * pew - 6, 7)) + " z midpunktami radix - harm" + Str(har)
                ElseIf horoskop = "okresharmondyrsol" Then
                    sciezynka = sciezynka + "Harmoniczne graficzne koniunkcje dyrekcyjne łuku solarnego planety " + Trim(Mid(planetyy, 7 * pew - 6, 7)) + " z midpunktami radix - harm" + Str(har)
                End If
            End If

            ' Added for every okresharmon variant, even when no title matched above, so these
            ' names always end in sciezkaData, nazwimieA and ".pdf".
            sciezynka = sciezynka + " " + sciezkaData + " " + nazwimieA + ".pdf"
        ElseIf lw = "@" Then
            sciezynka = sciezynka + "Cykl Jonasa " + yp.ToString + " " + nazwimieA + " " + mt + ".pdf"
        ElseIf horoskop = "biorytmy" Then
            ' bior selects the biorhythm layout. 1 and 3 are monthly charts for one and two
            ' persons, with the month from mbior. 2 is a yearly chart or table, and 4 is a yearly
            ' table for two persons.
            If bior = 1 Then
                sciezynka = sciezynka + "Biorytmy graficzne " + Trim(Mid(miesiac, 11 * mbior - 10, 11)) + Str(ybior) + " " + nazwimiebior + ".pdf"
            ElseIf bior = 2 Then
                ' For bior = 2, the choice between chart and table is read directly from the
                ' optWykres option of frmBiorytmy.
                If frmBiorytmy.optWykres.Checked = True Then : sciezynka = sciezynka + "Biorytmy graficzne" + Str(ybior) + " " + nazwimiebior + ".pdf"
                Else : sciezynka = sciezynka + "Biorytmy tabelaryczne" + Str(ybior) + " " + nazwimiebior + ".pdf" : End If
            ElseIf bior = 3 Then
                sciezynka = sciezynka + "Biorytmy graficzne " + Trim(Mid(miesiac, 11 * mbior - 10, 11)) + Str(ybior) + " " + nazwimie1bior + "-" + nazwimie2bior + ".pdf"
            ElseIf bior = 4 Then
                sciezynka = sciezynka + "Biorytmy tabelaryczne" + Str(ybior) + " " + nazwimie1bior + "-" + nazwimie2bior + ".pdf"
            End If
        ElseIf horoskop = "tranzyty" Then
            sciezynka = sciezynka + "Tranzyty " + databiezPDF + " " + nazwimieA + ".pdf"
        ElseIf horoskop = "tranzegar" Then
            sciezynka = sciezynka + "Zegar tranzytowy " + databiezPDF + " " + mt + " " + nazwimieA + ".pdf"
        ElseIf horoskop = "szukAspPla" Then
            sciezynka = sciezynka + "Szukanie aspektu do planety radix " + databiezPDF + " " + nazwimieA + ".pdf"
        ElseIf horoskop = "szukAspDom" Then
            sciezynka = sciezynka + "Szukanie aspektu do wierzchołka domu " + databiezPDF + " " + nazwimieA + ".pdf"
        ElseIf horoskop = "tranzOkres" Then
            If grafik = True Then
                sciezynka = sciezynka + "Tranzyty graficzne " + nazwimieA + ".pdf"
            Else
                sciezynka = sciezynka + "Tranzyty okresowe " + nazwimieA + ".pdf"
            End If
            '------------- PROGRESYJNE ---------------------
        ElseIf lw = "o" Then
            ' doradixu is tested first, then grafik, then aw, so a graphic request names only aw
            ' "2" and "3". Primary progressions carry kluczPrym, while secondary and tertiary
            ' share kluczSekTer. Non-graphic secondary and tertiary names switch to daneImie and
            ' nazwis when horoskopbiezacy is set.
            If horoskop = "doradixu" Then       '***** do radixu B
                If aw = "1" Then
                    sciezynka = sciezynka + "Progresje prymarne wg Gouchona do radixu klucz " + kluczPrym + " " + databiezPDF + " " + nazwimieA + ".pdf"
                ElseIf aw = "2" Then
                    sciezynka = sciezynka + "Progresje sekundarne do radixu klucz " + kluczSekTer + " " + sciezkaData + " " + nazwimieA + ".pdf"
                ElseIf aw = "3" Then
                    sciezynka = sciezynka + "Progresje tercjarne do radixu klucz " + kluczSekTer + " " + sciezkaData + " " + nazwimieA + ".pdf"
                End If

            ElseIf grafik = True Then       ' graficzne wszystkie aw =
                If aw = "2" Then            ' graficzne sekundarne
                    sciezynka = sciezynka + "Progresje sekundarne graficzne klucz " + kluczSekTer + " " + sciezkaData + " " + nazwimieA + ".pdf"
                ElseIf aw = "3" Then        'graficzne tercjarne
                    sciezynka = sciezynka + "Progresje tercjarne graficzne klucz " + kluczSekTer + " " + sciezkaData + " " + nazwimieA + ".pdf"
                End If
            ElseIf aw = "1" Then            'prymarne wg Gouchona
                sciezynka = sciezynka + "Progresje prymarne wg Gouchona klucz " + kluczPrym + " " + databiezPDF + " " + nazwimieA + ".pdf"
            ElseIf aw = "2" Then            'sekundarne
                If horoskopbiezacy = True Then
                    sciezynka = sciezynka + Trim(daneImie) + " " + nazwis + " " + sciezkaData + " " + mt + ".pdf"
                Else
                    sciezynka = sciezynka + "Progresje sekundarne " + Trim(dataplik) + " " + nazwimieA + " " + sciezkaData + " " + mt + ".pdf"
                End If
            ElseIf aw = "3" Then            'tercjarne
                If horoskopbiezacy = True Then
                    sciezynka = sciezynka + Trim(daneImie) + " " + nazwis + " " + sciezkaData + " " + mt + ".pdf"
                Else
                    sciezynka = sciezynka + "Progresje tercjarne " + Trim(dataplik) + " " + nazwimieA + " " + sciezkaData + " " + mt + ".pdf"
                End If
            End If
            '---------------------- DYREKCJE
        ElseIf lw = "j" Then ' wszystkie dyrekcje, zależnie od aw=
            ' Graphic directions use sciezkaData and non-graphic ones use dzienbiezPDF.
            ' tranzOkresDyr is checked before aw, so it wins whatever aw holds. iws is written
            ' with ToString.
            If grafik = True Then
                If horoskop = "tranzOkresDyr" Then
                    sciezynka = sciezynka + "Tranzyty Do dyrekcji graficzne - wektor " + iws.ToString + "-" + sciezkaData + " " + nazwimieA + ".pdf"
                ElseIf aw = "1" Then
                    sciezynka = sciezynka + "Dyrekcje prymarne graficzne wektor " + iws.ToString + " " + sciezkaData + " " + nazwimieA + ".pdf"
                ElseIf aw = "2" Then
                    sciezynka = sciezynka + "Dyrekcje łuku solarnego graficzne " + sciezkaData + " " + nazwimieA + ".pdf"
                End If
            ElseIf aw = "1" Then
                sciezynka = sciezynka + "Dyrekcje prymarne wektor " + iws.ToString + " " + dzienbiezPDF + " " + nazwimieA + ".pdf"
            ElseIf aw = "2" Then
                sciezynka = sciezynka + "Dyrekcje łuku solarnego " + dzienbiezPDF + " " + nazwimieA + ".pdf"
            End If

            '---------------------- KOŃCIEC Dyrekcji
        ElseIf lw = "v" Then
            ' Only astrokar is named under lw = "v". astropas adds astromapa and nagłówek, then
            ' month and year when bw is "wykresmies", otherwise dzienbiezPDF.
            If horoskop = "astrokar" Then
                If odkryj = "astropas" Then
                    sciezynka = sciezynka + "Astrokartografia " + astromapa + " " + nagłówek + " "
                    If bw = "wykresmies" Then 'w latach
                        sciezynka = sciezynka + Trim(Mid(miesiac, 11 * m - 10, 11)) + Str(y) + ".pdf"
                    Else : sciezynka = sciezynka + dzienbiezPDF + ".pdf" : End If
                Else
                    sciezynka = sciezynka + "Astrokartografia " + astromapa + " " + databiezPDF + ".pdf"
                End If
            End If
            '-------------------------- KONIEC ASTROKARTO-LINIE
        ElseIf lw = "x" Then
            sciezynka = sciezynka + "Spis tematyczny " + spis0 + ".pdf"
        ElseIf horoskop = "wedyjska" Then
            ' Vedic names stack parts: a division label for division 1 to 3, with the dasha planet
            ' from dashas 0–8 for division 3, then the chart style, then nazwimie. division or
            ' dashas values outside these ranges add nothing.
            sciezynka = sciezynka + "Horoskop wedyjski "
            If division = 1 Then
                sciezynka = sciezynka + "Divisional "
            ElseIf division = 2 Then
                sciezynka = sciezynka + "Dashas Maha-Bukti "
            ElseIf division = 3 Then
                sciezynka = sciezynka + "Dashas PratyAntar "
                If dashas = 0 Then
                    sciezynka = sciezynka + "Ketu "
                ElseIf dashas = 1 Then
                    sciezynka = sciezynka + "Wenus "
                ElseIf dashas = 2 Then
                    sciezynka = sciezynka + "Słońce "
                ElseIf dashas = 3 Then
                    sciezynka = sciezynka + "Księżyc "
                ElseIf dashas = 4 Then
                    sciezynka = sciezynka + "Mars "
                ElseIf dashas = 5 Then
                    sciezynka = sciezynka + "Rahu "
                ElseIf dashas = 6 Then
                    sciezynka = sciezynka + "Jowisz "
                ElseIf dashas = 7 Then
                    sciezynka = sciezynka + "Saturn "
                ElseIf dashas = 8 Then
                    sciezynka = sciezynka + "Merkury "
                End If
            End If
            ' stylWed = 1 selects the north Indian style; any other value, zero included, gives
            ' the south Indian one.
            If stylWed = 1 Then
                sciezynka = sciezynka + "styl północnoindyjski "
            Else : sciezynka = sciezynka + "styl południowoindyjski " : End If
            sciezynka = sciezynka + nazwimie + ".pdf"
        ElseIf typ = 1 Then
            ' typ = 1 uses the raw horoskop text as the title, followed by osoba1.
            sciezynka = sciezynka + horoskop + " " + osoba1 + ".pdf"
        ElseIf typ = 2 Then
            If horoskop = "szukAspPla" Then
                If ld < 8 Then
                    sciezynka = sciezynka + "Szukany aspekt do radixu " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(aspektyD, 10 * ld - 9, 10)) + "-" + Trim(Mid(planetyy, 7 * lszu - 6, 7)) + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
                Else
                    sciezynka = sciezynka + "Szukany aspekt do radixu " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(aspektyM, 17 * (ld - 7) - 16, 17)) + "-" + Trim(Mid(planetyy, 7 * lszu - 6, 7)) + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
                End If
            ElseIf horoskop = "szukAspDom" Then
                If ld < 8 Then
                    sciezynka = sciezynka + "Szukany aspekt do wierzchołka domu " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(aspektyD, 10 * ld - 9, 10)) + " - dom " + lszu.ToString + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
                Else
                    sciezynka = sciezynka + "Szukany aspekt do wierzchołka domu " + Trim(Mid(planetyy, 7 * kszu - 6, 7)) + "-" + Trim(Mid(aspektyM, 17 * (ld - 7) - 16, 17)) + " - dom " + lszu.ToString + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
                End If
            ElseIf horoskop = "doradixu" And odkryj = "solariusz" Then
                If horoskopbiezacy = True Then
                    sciezynka = sciezynka + "Solariusz do radixu " + y.ToString + " " + nazwis + " " + databiezPDF + " " + mt + ".pdf"
                Else
                    sciezynka = sciezynka + "Solariusz do radixu " + y.ToString + " " + nazwimieA + " " + databiezPDF + " " + mt + ".pdf"
                End If
            Else
                ' Any other typ = 2 chart is named from the raw horoskop text and the two persons
                ' osobaA1 and osobaB1.
                sciezynka = sciezynka + horoskop + " " + osobaA1 + " & " + osobaB1 + ".pdf"
            End If
        End If
        ' The extension step replaces the last four characters, which the branches above set to
        ' ".pdf": "Name.pdf" becomes "Name.docx" for Word output.
        If zapisDOC = True Then
            sciezynka = Left(sciezynka, Len(sciezynka) - 4) + ".docx"
        ElseIf kopiaAkt > 0 And (orient And Not grafik) Then
            sciezynka = Left(sciezynka, Len(sciezynka) - 4) + ".png"
        End If
    End Sub
End Module
