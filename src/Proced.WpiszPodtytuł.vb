' Turns the current chart mode in horoskop, read together with the selectors aw, bw, cw, lw, zw,
' bewu, orbuj, zestaw and astromapa, into a Polish subtitle, and writes it after a fixed prefix
' into the main window's title. One ElseIf chain maps each mode string to its text, and a few
' modes branch again on a selector. Apart from the doradixu mode, which also rewrites horoskop to
' the mode it resolves to, the routine only reads these values, so they must be set before it is
' called. wczytajMenu clears aw, bw, lw, zw, bewu and horoskopbiezacy, and with par 1 sets
' horoskop to "menu", which no branch here matches.
Imports Microsoft.VisualBasic.ControlChars
Imports VB = Microsoft.VisualBasic
Imports System.Security
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary


''' <summary>
''' Declared without Partial, this joins the Partial Module Proced that holds wczytajMape,
''' wczytajMenu and WczytajTlo, so they form one module and can call each other without
''' qualification.
''' </summary>
Module Proced
    ''' <summary>
    ''' Builds the subtitle from horoskop and its side selectors, then puts it into the main
    ''' window's title. Branches are tested in order and the first match wins, so the order of the
    ''' ElseIf chain decides which subtitle applies.
    ''' </summary>
    Sub wpiszPodtytuł()
        ' Cleared first so that a mode with no matching branch does not keep the subtitle from the
        ' previous call. The title then shows the prefix alone, because & treats Nothing as an
        ' empty string.
        podtytuł = Nothing
        ' Only the four listed aw values give a radix subtitle. Any other aw leaves podtytuł as
        ' Nothing.
        If horoskop = "radix" Then
            If aw = "" Then podtytuł = "HOROSKOP RADIX"
            ' These four tests are separate Ifs, not ElseIf, but each checks a different aw value,
            ' so at most one of them sets the subtitle.
            If aw = "e" Then podtytuł = "HOROSKOP RADIX - DERYWACJA"
            If aw = "l" Then podtytuł = "HOROSKOP RADIX - RELOKACJA"
            If aw = "r" Then podtytuł = "HOROSKOP RADIX - REKTYFIKACJA"
        ElseIf horoskop = "partner" Then
            ' From here each mode string maps to one fixed subtitle with no further test until the
            ' aspektyGraficzne branch.
            podtytuł = "HOROSKOP PORÓWNAWCZY"
        ElseIf horoskop = "potrojny" Then
            podtytuł = "HOROSKOP POTRÓJNY"
        ElseIf horoskop = "kontaktKrot" Then
            podtytuł = "HOROSKOP KONTAKTOWY PO KRÓTSZYM ŁUKU"
        ElseIf horoskop = "kontaktKrotTra" Then
            podtytuł = "HOROSKOP TRANZYTOWY DO KONTAKTU PO KRÓTSZYM ŁUKU"
        ElseIf horoskop = "kontaktMlod" Then
            podtytuł = "HOROSKOP KONTAKTOWY OD OSOBY MŁODSZEJ DO STARSZEJ"
        ElseIf horoskop = "kontaktMlodTra" Then
            podtytuł = "HOROSKOP TRANZYTOWY DO KONTAKTU OD OSOBY MŁODSZEJ"
        ElseIf horoskop = "kontaktStar" Then
            podtytuł = "HOROSKOP KONTAKTOWY OD OSOBY STARSZEJ DO MŁODSZEJ"
        ElseIf horoskop = "kontaktStarTra" Then
            podtytuł = "HOROSKOP TRANZYTOWY OD KONTAKTU OD OSOBY STARSZEJ"
        ElseIf horoskop = "kontaktTrzy" Then
            podtytuł = "HOROSKOP KONTAKTOWY TRZECH OSÓB"
        ElseIf horoskop = "wektor" Then
            podtytuł = "WEKTOR CHWILI"
        ElseIf horoskop = "kontaktzegar" Then
            podtytuł = "HOROSKOP KONTAKTOWY ZEGAROWY"
        ElseIf horoskop = "kontaktTrzy" Then
            podtytuł = "HOROSKOP KONTAKTOWY TRZECH OSÓB"
        ElseIf horoskop = "relacja" Then
            podtytuł = "HOROSKOP RELACYJNY"
        ElseIf horoskop = "węzły księżycowe" Then
            podtytuł = "HOROSKOP WĘZŁÓW KSIĘŻYCOWYCH"
        ElseIf horoskop = "poczęcie" Then
            podtytuł = "HOROSKOP POCZĘCIOWY"
        ElseIf horoskop = "horarna" Then
            podtytuł = "HOROSKOP HORARNY"
        ElseIf horoskop = "horefemer" Then
            podtytuł = "HOROSKOP EFEMERYDALNY"
        ElseIf horoskop = "syzygia" Then
            podtytuł = "HOROSKOP SYZYGII"
        ElseIf horoskop = "animodar" Then
            podtytuł = "ANIMODAR - REKTYFIKACJA HOROSKOPU"
        ElseIf horoskop = "mundoskop" Then
            podtytuł = "MUNDOSKOP"
        ElseIf horoskop = "tmundoskop" Then
            podtytuł = "MUNDOSKOP TRANZYTOWY"
        ElseIf horoskop = "tranzyty" Then
            ' The doradixu branch further down sets horoskop to "tranzyty" and writes this same
            ' text, so a later call after that rewrite lands here and the title does not change.
            podtytuł = "HOROSKOP TRANZYTOWY"
        ElseIf horoskop = "tranzegar" Then
            podtytuł = "ZEGAR TRANZYTOWY"
        ElseIf horoskop = "tranzytypor" Then
            podtytuł = "TRANZYTY DO HOROSKOPU PORÓWNAWCZEGO"
        ElseIf horoskop = "tranzOkres" Then
            podtytuł = "TRANZYTY OKRESOWE"


        ElseIf horoskop = "aspektyGraficzne" Then
            ' Only lw "t", "o" and "j" are handled. Any other lw gives no subtitle for this mode.
            If lw = "t" Then
                podtytuł = "ASPEKTY PLANET TRANZYTOWYCH DO PLANET NATALNYCH"
            ElseIf lw = "o" Then
                podtytuł = "ASPEKTY PLANET PROGRESYWNYCH DO PLANET NATALNYCH"
            ElseIf lw = "j" Then
                podtytuł = "ASPEKTY PLANET DYREKCYJNYCH DO PLANET NATALNYCH"
            End If
        ElseIf horoskop = "domyGraficzne" Then
            podtytuł = "TRANZYTY PLANET DO DOMÓW NATALNYCH"
        ElseIf horoskop = "retroPlanet" Then
            podtytuł = "RETROGRADACJA PLANET I PLANETOID"
        ElseIf horoskop = "szukAspPla" Then
            ' This pair, and the krysztalyPla and krysztalyDom pair below, differ only in the
            ' target named at the end of the text: a radix planet or a house cusp.
            podtytuł = "SZUKANIE ASPEKTU TRANZYTOWEGO Do PLANETY RADIX"
        ElseIf horoskop = "szukAspDom" Then
            podtytuł = "SZUKANIE ASPEKTU TRANZYTOWEGO Do WIERZCHOŁKA DOMU"
        ElseIf horoskop = "krysztalyPla" Then
            podtytuł = "TABELE ASPEKTÓW TRANZYTOWYCH WYBRANEJ PLANETY Do PLANETY RADIX"
        ElseIf horoskop = "krysztalyDom" Then
            podtytuł = "TABELE ASPEKTÓW TRANZYTOWYCH WYBRANEJ PLANETY Do WIERZCHOŁKA DOMU"


        ElseIf horoskop = "wieleplanet" Then
            ' orbuj picks the wording for grouped aspects. Both cases search aspects of many
            ' planets.
            If orbuj = True Then
                podtytuł = "SZUKANIE GRUP ASPEKTÓW WIELU PLANET"
            Else
                podtytuł = "SZUKANIE ASPEKTÓW WIELU PLANET"
            End If
        ElseIf horoskop = "figuryTranzyt" Then
            podtytuł = "FIGURY TRANZYTOWE"
        ElseIf horoskop = "figuryEfem" Then
            podtytuł = "FIGURY EFEMERYDALNE"
        ElseIf horoskop = "kalendarzTranzyt" Then
            podtytuł = "KALENDARZ TRANZYTOWY"
        ElseIf horoskop = "kalendarzBio" Then
            ' kalendarzBio and biodynamika give the same text, so the title alone does not tell
            ' these two modes apart.
            podtytuł = "KALENDARZ BIODYNAMICZNY"
        ElseIf horoskop = "kalendarz" Then
            podtytuł = "KALENDARZ EFEMERYDALNY"
        ElseIf horoskop = "progrPryGou" Then
            ' doradixu resolves lw "o" with aw "1" to this mode and writes the same text, so both
            ' routes give one title.
            podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY wg GOUCHONA"
        ElseIf horoskop = "progrPryRze" Then
            podtytuł = "PROGRESJE PRYMARNE MUNDANE"
        ElseIf horoskop = "progrPryZod" Then
            podtytuł = "PROGRESJE PRYMARNE ZODIAKALNE"
        ElseIf horoskop = "progrPryFie" Then
            podtytuł = "PROGRESJE PRYMARNE FIELD PLANE"
        ElseIf horoskop = "progrSek" Then
            podtytuł = "HOROSKOP PROGRESYWNY SEKUNDARNY"
        ElseIf horoskop = "partnerProg" Then
            podtytuł = "HOROSKOP PORÓWNAWCZY PROGRESJI SEKUNDARNYCH"
        ElseIf horoskop = "progrTer" Then
            podtytuł = "HOROSKOP PROGRESYWNY TERCJARNY"
        ElseIf horoskop = "progrOkresPryGou" Then
            podtytuł = "PROGRESJE PRYMARNE OKRESOWE wg GOUCHONA"
        ElseIf horoskop = "progrOkresSek" Then
            podtytuł = "PROGRESJE SEKUNDARNE OKRESOWE"
        ElseIf horoskop = "progrOkresTer" Then
            podtytuł = "PROGRESJE TERCJARNE OKRESOWE"
        ElseIf horoskop = "dyrekPry" Then
            podtytuł = "HOROSKOP DYREKCYJNY PRYMARNY"
        ElseIf horoskop = "dyrekOkresPry" Then
            podtytuł = "DYREKCJE OKRESOWE PRYMARNE"
        ElseIf horoskop = "dyrekSol" Then
            podtytuł = "HOROSKOP DYREKCYJNY ŁUKU SOLARNEGO"
        ElseIf horoskop = "dyrekOkresSol" Then
            podtytuł = "DYREKCJE OKRESOWE ŁUKU SOLARNEGO"
        ElseIf horoskop = "tranzOkresDyr" Then
            podtytuł = "TRANZYTY OKRESOWE Do DYREKCJI"
        ElseIf horoskop = "tranzMid" Then
            podtytuł = "TABELA MIDPUNKTÓW TRANZYTOWYCH"
        ElseIf horoskop = "progrMid" Then
            podtytuł = "TABELA MIDPUNKTÓW PROGRESYWNYCH"
        ElseIf horoskop = "dyrekMid" Then
            podtytuł = "TABELA MIDPUNKTÓW DYREKCYJNYCH"
        ElseIf horoskop = "doradixu" Then
            If lw = "t" Then
                ' Besides setting the subtitle, each doradixu match rewrites horoskop. Code that
                ' reads horoskop after this call therefore sees the resolved mode, and a repeat
                ' call takes that mode's own branch with the same text. lw "t" is tested first and
                ' ignores aw, so lw "t" with aw "3" still gives the transit chart.
                podtytuł = "HOROSKOP TRANZYTOWY"
                horoskop = "tranzyty"
            ElseIf lw = "j" And aw = "3" Then
                ' For lw "j" and "o" the branch also needs aw "1", "2" or "3". Every lw and aw
                ' pair is tested once, so the order of these tests does not change the result.
                ' With lw "j" and aw "4", or any lw other than "t", "j" or "o", nothing matches:
                ' podtytuł stays Nothing and horoskop stays "doradixu".
                podtytuł = "TABELA MIDPUNKTÓW DYREKCYJNYCH"
                horoskop = "dyrekMid"
            ElseIf lw = "j" And aw = "1" Then
                podtytuł = "HOROSKOP DYREKCYJNY PRYMARNY"
                horoskop = "dyrekPry"
            ElseIf lw = "j" And aw = "2" Then
                podtytuł = "HOROSKOP DYREKCYJNY ŁUKU SOLARNEGO"
                horoskop = "dyrekSol"
            ElseIf lw = "o" And aw = "1" Then
                podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY wg GOUCHONA"
                horoskop = "progrPryGou"
            ElseIf lw = "o" And aw = "2" Then
                podtytuł = "HOROSKOP PROGRESYWNY SEKUNDARNY"
                horoskop = "progrSek"
            ElseIf lw = "o" And aw = "3" Then
                podtytuł = "HOROSKOP PROGRESYWNY TERCJARNY"
                horoskop = "progrTer"
            End If


        ElseIf horoskop = "solariusz" Then
            ' solariusz and lunariusz take no selector. The planet returns in the next branch pick
            ' their planet through bewu.
            podtytuł = "SOLARIUSZ"
        ElseIf horoskop = "lunariusz" Then
            podtytuł = "LUNARIUSZ"
        ElseIf horoskop = "planetariusz" Then
            ' bewu is compared as text, from "3" to "12". Any other value leaves the subtitle as
            ' Nothing.
            If bewu = "3" Then
                podtytuł = "PLANETARIUSZ - MERKURY"
            ElseIf bewu = "4" Then
                podtytuł = "PLANETARIUSZ - WENUS"
            ElseIf bewu = "5" Then
                podtytuł = "PLANETARIUSZ - MARS"
            ElseIf bewu = "6" Then
                podtytuł = "PLANETARIUSZ - CERES"
            ElseIf bewu = "7" Then
                podtytuł = "PLANETARIUSZ - JOWISZ"
            ElseIf bewu = "8" Then
                podtytuł = "PLANETARIUSZ - SATURN"
            ElseIf bewu = "9" Then
                podtytuł = "PLANETARIUSZ - URAN"
            ElseIf bewu = "10" Then
                podtytuł = "PLANETARIUSZ - NEPTUN"
            ElseIf bewu = "11" Then
                podtytuł = "PLANETARIUSZ - PLUTON"
            ElseIf bewu = "12" Then
                podtytuł = "PLANETARIUSZ - ERIS"
            End If
        ElseIf horoskop = "persona" Then
            ' Here bewu starts at "2", and "6" has no branch, so those values give no subtitle.
            If bewu = "2" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - KSIĘŻYC"
            ElseIf bewu = "3" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - MERKURY"
            ElseIf bewu = "4" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - WENUS"
            ElseIf bewu = "5" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - MARS"
            ElseIf bewu = "7" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - JOWISZ"
            ElseIf bewu = "8" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - SATURN"
            ElseIf bewu = "9" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - URAN"
            ElseIf bewu = "10" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - NEPTUN"
            ElseIf bewu = "11" Then
                podtytuł = "HOROSKOP OSOBOWOŚCI PLANETARNEJ - PLUTON"
            End If
        ElseIf horoskop = "midpunktyRad" Then
            podtytuł = "MIDPUNKTY RADIXOWE"
        ElseIf horoskop = "midpunktyTra" Then
            podtytuł = "TRANZYTY Do MIDPUNKTÓW"


        ElseIf horoskop = "arabskieRad" Then
            podtytuł = "PUNKTY ARABSKIE RADIXOWE"
        ElseIf horoskop = "arabskieOkres" Then
            podtytuł = "TRANZYTY DO PUNKTÓW ARABSKICH"
        ElseIf horoskop = "arabskieTab" Then
            podtytuł = "TABELA PUNKTÓW ARABSKICH"
        ElseIf horoskop = "gwiazdy38" Then
            podtytuł = "38 NAJWAŻNIEJSZYCH GWIAZD STAŁYCH DO 2m5"
        ElseIf horoskop = "gwiazdy133" Then
            podtytuł = "135 WAŻNIEJSZYCH GWIAZD I MGŁAWIC"
        ElseIf horoskop = "gwiazdyPrecesja" Then
            podtytuł = "TRANZYTY PREZECYJNE GWIAZD"
        ElseIf horoskop = "gwiazdySfer" Then
            podtytuł = "WSPÓŁRZĘDNE SFERYCZNE GWIAZD"
        ElseIf horoskop = "planetoidy" Then
            podtytuł = "PLANETOIDY RADIX"
        ElseIf horoskop = "planetoidyTran" Then
            podtytuł = "TRANZYTY PLANETOID"
        ElseIf horoskop = "planetoidyOkres" Then
            podtytuł = "TRANZYTY Do PLANETOID"
        ElseIf horoskop = "planetyTab" Then
            podtytuł = "TABELARYCZNE EFEMERYDY PLANETARNE"
        ElseIf horoskop = "efemerGraficz" Then
            podtytuł = "EFEMERYDY GRAFICZNE"
        ElseIf horoskop = "efemedyn" Then
            podtytuł = "EFEMERYDY DYNAMICZNE"
        ElseIf horoskop = "aspektyEfemGraf" Then
            podtytuł = "ASPEKTY EFEMERYDALNE GRAFICZNE"
        ElseIf horoskop = "aspektyEfemTab" Then
            podtytuł = "ASPEKTY EFEMERYDALNE TABELARYCZNE"
        ElseIf horoskop = "aspefedyn" Then
            podtytuł = "ASPEKTY EFEMERYDALNE DYNAMICZNE"

        ElseIf horoskop = "sfera" Then
            podtytuł = "WSPÓŁRZEDNE SFERYCZNE PLANET"
        ElseIf horoskop = "cykle" Then
            podtytuł = "CYKLE DEKLINACYJNE PLANET"
        ElseIf horoskop = "aspekty" Then
            podtytuł = "SZUKANIE ASPEKTU PLANETARNEGO"
        ElseIf horoskop = "ingresy" Or horoskop = "krysztalyIng" Then
            ' Through the Or, ingresy and krysztalyIng share one subtitle.
            podtytuł = "SZUKANIE INGRESU PLANETARNEGO"
        ElseIf horoskop = "krysztaly" Then
            podtytuł = "TABELE I LINIE ASPEKTÓW EFEMERYDALNYCH"
        ElseIf horoskop = "zacma" Or (horoskop = "tranefem" And (zw = "6" Or zw = "7")) Then
            If zw = "6" Then
                ' A zacma mode with zw other than "6" or "7" still enters this branch and ends
                ' with no subtitle, since an entered ElseIf branch stops the chain. For tranefem
                ' the zw test is part of the condition, so tranefem with zw "5" goes on to the
                ' phases test below.
                podtytuł = "ZAĆMIENIA KSIĘŻYCA"
            ElseIf zw = "7" Then
                podtytuł = "ZAĆMIENIA SŁOŃCA"
            End If
        ElseIf horoskop = "fazy" Or (horoskop = "tranefem" And aw = "10") Then
            ' The eclipse branch comes first, so tranefem with zw "6" and aw "10" gets the lunar
            ' eclipse text, not this one.
            podtytuł = "FAZY KSIĘŻYCA"
        ElseIf horoskop = "pusty" And bw = "jałowy" Then
            ' pusty needs bw "jałowy". With any other bw the mode falls through to the branches
            ' below.
            podtytuł = "JAŁOWY BIEG KSIĘŻYCA"
        ElseIf bw = "Leonowe" Then
            If horoskop = "Leondoby" Then
                ' This branch tests bw alone. Any horoskop not matched above enters it when bw is
                ' "Leonowe", including modes tested further down such as horyzont or zestaw, and
                ' then gets a subtitle only if it is one of the four names inside. nakshatry also
                ' needs cw "1" or "2".
                podtytuł = "DOBY KSIĘŻYCOWE"
            ElseIf horoskop = "Leondomy" Then
                podtytuł = "DOMY KSIĘŻYCOWE"
            ElseIf horoskop = "Leonpasma" Then
                podtytuł = "PASMA POSADOWIENIA KSIĘŻYCA"
            ElseIf horoskop = "nakshatry" And cw = "1" Then
                podtytuł = "NAKSHATRY SŁOŃCA"
            ElseIf horoskop = "nakshatry" And cw = "2" Then
                podtytuł = "NAKSHATRY KSIĘŻYCA"
            End If
        ElseIf horoskop = "horyzont" Then
            ' bw runs as text from "1" to "12", in the same order as the planetariusz list, with
            ' "2" for the Moon.
            If bw = "1" Then
                podtytuł = "WSCHODY I ZACHODY SŁOŃCA"
            ElseIf bw = "2" Then
                podtytuł = "WSCHODY I ZACHODY KSIĘŻYCA"
            ElseIf bw = "3" Then
                podtytuł = "WSCHODY I ZACHODY MERKUREGO"
            ElseIf bw = "4" Then
                podtytuł = "WSCHODY I ZACHODY WENUS"
            ElseIf bw = "5" Then
                podtytuł = "WSCHODY I ZACHODY MARSA"
            ElseIf bw = "6" Then
                podtytuł = "WSCHODY I ZACHODY CERES"
            ElseIf bw = "7" Then
                podtytuł = "WSCHODY I ZACHODY JOWISZA"
            ElseIf bw = "8" Then
                podtytuł = "WSCHODY I ZACHODY SATURNA"
            ElseIf bw = "9" Then
                podtytuł = "WSCHODY I ZACHODY URANA"
            ElseIf bw = "10" Then
                podtytuł = "WSCHODY I ZACHODY NEPTUNA"
            ElseIf bw = "11" Then
                podtytuł = "WSCHODY I ZACHODY PLUTONA"
            ElseIf bw = "12" Then
                podtytuł = "WSCHODY I ZACHODY ERIS"
            End If
        ElseIf horoskop = "agnihotra" Then
            podtytuł = "CZASY PALENIA AGNIHOTRY"
        ElseIf horoskop = "tattwy" Then
            podtytuł = "KALENDARZ TATTWICZNY"
        ElseIf horoskop = "godzinaplanetarna" Then
            podtytuł = "GODZINY PLANETARNE"
        ElseIf horoskop = "astrokar" Then
            ' The subtitle carries astromapa as a suffix, so it changes whenever astromapa
            ' changes, even when the mode does not.
            podtytuł = "ASTROKARTOGRAFIA - " & astromapa
        ElseIf horoskop = "harmon" Then
            podtytuł = "NATALNY HOROSKOP HARMONICZNY"
        ElseIf horoskop = "harmonpor" Then
            podtytuł = "PARTNERSKI HOROSKOP HARMONICZNY"
        ElseIf horoskop = "harmontra" Then
            podtytuł = "TRANZYTOWY HOROSKOP HARMONICZNY"
        ElseIf horoskop = "okresharmontra" Then
            podtytuł = "OKRESOWE TRANZYTY HARMONICZNE"
        ElseIf horoskop = "harmondyrpry" Then
            podtytuł = "DYREKCYJNY PRYMARNY HOROSKOP HARMONICZNY"
        ElseIf horoskop = "okresharmondyrpry" Then
            podtytuł = "OKRESOWE PRYMARNE DYREKCJE HARMONICZNE"
        ElseIf horoskop = "harmondyrsol" Then
            podtytuł = "DYREKCYJNY HOROSKOP HARMONICZNY ŁUKU SOLARNEGO"
        ElseIf horoskop = "okresharmondyrsol" Then
            podtytuł = "OKRESOWE DYREKCJE HARMONICZNE LUKU SOLARNEGO"
        ElseIf horoskop = "przestrzen" Then
            podtytuł = "PRZESTRZEŃ LOKALNA"
        ElseIf horoskop = "jonas" Then
            podtytuł = "CYKL JONASA"
        ElseIf horoskop = "firdaria" Then
            podtytuł = "FIRDARIA"
        ElseIf horoskop = "profekcja" Then
            podtytuł = "HOROSKOP PROFEKCYJNY"
        ElseIf horoskop = "antiscia" Then
            podtytuł = "ANTISCIA"
        ElseIf horoskop = "profeksol" Then
            podtytuł = "SOLARIUSZ PROFEKCYJNY"
        ElseIf horoskop = "biorytmy" Then
            podtytuł = "BIORYTMY"
        ElseIf horoskop = "biodynamika" Then
            podtytuł = "KALENDARZ BIODYNAMICZNY"
        ElseIf horoskop = "wedyjska" Then
            podtytuł = "ASTROLOGIA WEDYJSKA"
        ElseIf horoskop = "tattwydzienne" Then
            podtytuł = "TATTWY DZIENNE"
        ElseIf horoskop = "biorezonans" Then
            podtytuł = "HUMAN DESIGN OBLICZENIA"
        ElseIf horoskop = "zestaw" Then
            ' zestaw is compared as a number, 1 to 5. Any other value leaves the subtitle as
            ' Nothing.
            If zestaw = 1 Then
                podtytuł = "ZESTAW ASPEKTÓW TABELARYCZNYCH"
            ElseIf zestaw = 2 Then
                podtytuł = "ZESTAW ASPEKTÓW GRAFICZNYCH"
            ElseIf zestaw = 3 Then
                podtytuł = "ZESTAW HOROSKOPÓW POJEDYNCZYCH"
            ElseIf zestaw = 4 Then
                podtytuł = "ZESTAW HOROSKOPÓW DO RADIXU"
            ElseIf zestaw = 5 Then
                podtytuł = "ZESTAW HOROSKOPÓW PARTNERSKICH"
            End If
        End If
        ' The restoration wording needs both conditions: horoskopbiezacy True and spb equal to 1.
        ' Either one alone gives the plain "Dane:" prefix.
        If horoskopbiezacy = True And spb = 1 Then
            ' doradixu has already been rewritten above, so the title shows the resolved subtitle.
            ' wczytajMenu clears horoskopbiezacy, so the first call after it uses the plain
            ' wording whatever spb holds.
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane odtworzenia: " & podtytuł
        Else
            ' When podtytuł is Nothing, the title ends with the prefix and its three trailing
            ' spaces.
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: " & podtytuł
        End If
    End Sub
End Module
