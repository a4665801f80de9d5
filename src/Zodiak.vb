' Loads a fixed set of Polish descriptive texts into the two-dimensional array persona, one text
' for each pair of a row index grouped under a planet label and a house index from 1 to 12.
' wczytajPersone is the only member shown. It reads no input and returns nothing, so its whole
' effect is the string constants it writes. Most slots are built by assigning a first fragment and
' then appending further fragments, with vbCrLf pairs marking where the displayed text breaks. The
' array must exist with large enough bounds before the call, and code that reads a text from
' persona sees it only after this sub has run.
Partial Module Zodiak
    ''' <summary>
    ''' Fills the persona table in place and returns nothing. The first index picks the planet row
    ''' and the second picks the house, numbered 1 to 12 with no offset. The array must already be
    ''' allocated before the call, with upper bounds of at least 11 and 12, because the highest
    ''' write here is persona(11, 12). If the bounds are smaller, an IndexOutOfRangeException stops
    ''' the sub partway, leaving earlier slots filled and later ones unchanged. If the array is
    ''' Nothing, the first write raises a NullReferenceException. Only rows 2 to 5 and 7 to 11 are
    ''' written here, and index 0 is never used, so every other slot keeps the value it had before
    ''' the call.
    ''' </summary>
    Public Sub wczytajPersone()
        ' Each entry is built the same way: the first fragment is assigned with =, which discards
        ' any earlier value in the slot, and each later fragment is appended with &. The fragments
        ' therefore appear in the report in source order, top to bottom. Moving an entry's = line
        ' below one of its & lines would drop every fragment written above it.
        persona(2, 1) = "Masz empatyczną i intuicyjną naturę, wyobraźnię, marzycielstwo, towarzyskość a jednocześnie skromność i nieśmiałość." & vbCrLf
        ' vbCrLf is the two-character carriage return and line feed pair, so line breaks in the
        ' report come from the source, not from word wrapping. A fragment ending in & vbCrLf
        ' starts a new line. A fragment without it runs straight into the next one, so any space
        ' between them has to be inside the strings. Spaces at either end of a fragment are kept
        ' exactly as written and show up in the output.
        persona(2, 1) = persona(2, 1) & "Twoje poczynania mają silny związek z uczuciami, doświadczeniami z wczesnego dzieciństwa i sprawami" & vbCrLf
        ' Worked count for this entry: three fragments, the first two ending in vbCrLf, give two
        ' line breaks and three display lines. The last fragment has no trailing break, so the
        ' text does not end with an empty line.
        persona(2, 1) = persona(2, 1) & "rodzinnymi. Masz tendencję do nadmiernego ulegania wpływom innych ludzi."
        ' This entry is a single fragment with no vbCrLf, so it shows as one line, and any
        ' wrapping depends on the control that displays it. Entries here range from one fragment,
        ' as in this one and persona(11, 6), to five, as in persona(3, 5), persona(5, 1) and
        ' persona(5, 5). Nothing here limits an entry's length or line count, so the display has
        ' to handle anything from one line to several.
        persona(2, 2) = "Zauważalna jest silna potrzeba zabezpieczenia finansowego dla zapewnienia korzystnej sytuacji domowej i rodzinnej."
        ' The Polish letters in these constants, such as ą, ę, ł, ś and ż, are literal characters.
        ' .NET holds them in its UTF-16 strings unchanged, so the report text stays correct only
        ' while the source file keeps its encoding across edits.
        persona(2, 3) = "Twoje myślenie jest pod wpływem wyobraźni, ze skłonnością do marzeń i fantazjowania." & vbCrLf
        ' Each & copies the growing string into a new one. With a fixed number of short fragments
        ' this cost stays small, but it is paid again in full on every call.
        persona(2, 3) = persona(2, 3) & "Łatwo się męczysz monotonią i rutyną, jesteś stale w ruchu." & vbCrLf
        ' Third and last fragment of persona(2, 3), so the entry has three fragments, two vbCrLf
        ' pairs and three display lines. Each line holds exactly one sentence because every
        ' fragment here ends at a full stop.
        persona(2, 3) = persona(2, 3) & "Masz dużo do czynienia z rodzeństwem i sąsiadami."
        ' The same house index carries the same theme in every row. Index 1 describes the person,
        ' 2 money and possessions, 3 thinking, siblings and short trips, 4 home and family, 5
        ' love, children and art, and 6 work and health. Index 7 covers marriage and partners, 8
        ' the esoteric, inheritance and other people's money, 9 philosophy, religion and distant
        ' travel, 10 career and standing, 11 friends and groups, and 12 the subconscious and
        ' seclusion. A text placed under the wrong second index reads out of place in the report.
        persona(2, 4) = "Identyfikujesz się uczuciowo z domem i rodziną. Związki rodzinne oddziaływają na postawę emocjonalną." & vbCrLf
        ' Only appended fragment of persona(2, 4). One = line plus one & line give one vbCrLf and
        ' two display lines, and the first display line holds two sentences of the home and family
        ' text.
        persona(2, 4) = persona(2, 4) & "Jesteś pod silnym wpływem rodziców, szczególnie matki."
        ' The = here starts persona(2, 5), the house-5 love and children text, and clears anything
        ' the slot held, so the two & lines below build on this fragment alone.
        persona(2, 5) = "Masz romantyczne przeżycia pod wpływem wyobraźni i potrzeb uczuciowych." & vbCrLf
        ' The sentence continues past this vbCrLf, so the comma is the last character of the
        ' second display line. Without the vbCrLf the comma would touch możliwe with no space
        ' between them, because neither string has a space at that boundary.
        persona(2, 5) = persona(2, 5) & "Uczucie miłości często jest zmienne z powodu niestabilności emocjonalnej," & vbCrLf
        ' Closes persona(2, 5) without a trailing break: three fragments, two vbCrLf pairs, three
        ' display lines.
        persona(2, 5) = persona(2, 5) & "możliwe jest jednak uczuciowe uzależnienie się od jednej osoby."
        ' House-6 slot of row 2, the work and health theme. Its three fragments each end on a full
        ' stop, so rewording one sentence never moves another onto a different display line.
        persona(2, 6) = "Stan emocjonalny wpływa na skuteczność pracy i stopień harmonii z pracodawcą i pracownikami." & vbCrLf
        ' Middle fragment of persona(2, 6). Ending it with vbCrLf keeps the diet sentence and the
        ' cooking sentence on separate display lines.
        persona(2, 6) = persona(2, 6) & "Istotną rolę dla stanu zdrowia odgrywa dieta." & vbCrLf
        ' Last fragment of persona(2, 6). Anything appended after it would need its own leading
        ' vbCrLf or space, because this string ends directly on the full stop.
        persona(2, 6) = persona(2, 6) & "Możesz być obdarzony dużą zręcznością w przygotowywaniu posiłków."
        ' House-7 slot of row 2, marriage and partners. Three fragments, each a full sentence,
        ' produce three display lines from two vbCrLf pairs.
        persona(2, 7) = "Tendencja do zawarcia małżeństwa w celu zapewnienia sobie komfortu emocjonalnego i domowego." & vbCrLf
        ' Second fragment of the house-7 slot. Each fragment in this entry starts with a capital
        ' letter because each begins a new sentence on its own display line.
        persona(2, 7) = persona(2, 7) & "Wpływ na zawarcie związku może mieć rodzina." & vbCrLf
        persona(2, 7) = persona(2, 7) & "Dążysz do emocjonalnego zaspokojenia poprzez związki, jesteś pod ich bardzo dużym wpływem."
        ' House-8 slot of row 2. The esoteric theme fixed for index 8 opens it, and the
        ' inheritance and money themes follow in the next two fragments, again one sentence per
        ' display line.
        persona(2, 8) = "Intensywne reakcje i silna paranormalna wrażliwość na siły niewidzialne." & vbCrLf
        persona(2, 8) = persona(2, 8) & "Możliwość zajmowania się spadkami, ubezpieczeniami i podatkami." & vbCrLf
        persona(2, 8) = persona(2, 8) & "Twoje sprawy finansowe mogą się wiązać z małżeństwem i partnerstwem."
        ' House-9 slot of row 2. Its first fragment is a single long sentence and the second holds
        ' two sentences, so these two display lines are much wider than the third, which has one
        ' short sentence.
        persona(2, 9) = "Głębokie emocjonalne przywiązanie do wartości religijnych, etycznych i społecznych, wyniesionych z wczesnego dzieciństwa." & vbCrLf
        ' The middle fragment of persona(2, 9) holds two sentences, so a vbCrLf placed between
        ' them would raise the entry from three display lines to four.
        persona(2, 9) = persona(2, 9) & "Silne uznanie dla wartości moralnych i duchowych w życiu domowym. Tendencja do bezwiednego uczenia się." & vbCrLf
        persona(2, 9) = persona(2, 9) & "Możliwe inspirowane natchnienia intuicyjne."
        ' Here vbCrLf falls inside a sentence, after dominujący, so the second display line of
        ' persona(2, 10) opens with wpływ. The break is fixed in the source, so moving words
        ' across this boundary changes where the sentence is cut on screen.
        persona(2, 10) = "Potrzeba osiągnięcia rozgłosu i uznania. Rodzice wiążą z Tobą ambitne plany - szczególnie może mieć dominujący" & vbCrLf
        ' Last fragment of persona(2, 10). It finishes the sentence cut above and then adds two
        ' more sentences on the same display line.
        persona(2, 10) = persona(2, 10) & "wpływ matka. Częsty wpływ kobiet na twoją karierę. Szanse dla prowadzenia działalności publicznej."
        ' House-11 slot of row 2, friends and groups. Its first fragment carries two sentences on
        ' one display line.
        persona(2, 11) = "Silne dążenie ku przyjaźniom i działalności grupowej. Nie lubisz być sam, potrzebujesz towarzystwa dla dobrego samopoczucia." & vbCrLf
        persona(2, 11) = persona(2, 11) & "Łatwo zawierasz znajomości, jakkolwiek nie zawsze są one trwałe." & vbCrLf
        ' House-12 slot of row 2, and the last slot of that row written by this sub. It is built
        ' from four fragments.
        persona(2, 12) = "Nastroje i reakcje emocjonalne są pod bardzo silnym wpływem podświadomości i doświadczeń przeszłości." & vbCrLf
        ' Second fragment of persona(2, 12). Like the first, it ends at a full stop before its
        ' vbCrLf.
        persona(2, 12) = persona(2, 12) & "Opinie i reakcje przyjaciół mają wpływ na stan emocjonalny." & vbCrLf
        ' This vbCrLf splits a sentence, so the fourth display line of persona(2, 12) begins with
        ' do. Four fragments with three breaks give four lines.
        persona(2, 12) = persona(2, 12) & "Bardzo silna wrażliwość emocjonalna w połączeniu z niechęcią do manifestowania uczuć może prowadzić" & vbCrLf
        persona(2, 12) = persona(2, 12) & "do nieśmiałości i łatwego zranienia uczuć."
        'MERKURY  
        persona(3, 1) = "Dociekliwa i intelektualna postawa życiowa. Twoje działania i sposób wyrażania się opierasz na logicznych" & vbCrLf
        ' The texts address the reader in the second person singular and use masculine adjective
        ' forms, such as rozmowny here and dyskretny further down. This sub keeps one text per
        ' slot, so the same wording is shown to every reader of a given planet and house.
        persona(3, 1) = persona(3, 1) & "i rozsądnych postawach. Jesteś rozmowny i pasjami lubisz pisać, ze względu na swoje intensywne pragnienie" & vbCrLf
        ' Closes persona(3, 1) with no trailing break. Both of its breaks fall mid-sentence, after
        ' logicznych and after pragnienie, so only the last of its three display lines ends on a
        ' full stop.
        persona(3, 1) = persona(3, 1) & "komunikowania. Jesteś często w ruchu, a twoja samokreacja jest poprzez działanie."
        ' House-2 slot of row 3. The first vbCrLf cuts the sentence after dać and the second cuts
        ' one after sprawy, so neither of the first two display lines ends on a full stop.
        persona(3, 2) = "Zaabsorbowanie umysłu sprawami handlowymi i finansowymi. System wartości oparty jest o to, co może dać" & vbCrLf
        persona(3, 2) = persona(3, 2) & "konkretne, praktyczne rezultaty. Masz oryginalne pomysły jeśli chodzi o zdobywanie pieniędzy, twoje sprawy" & vbCrLf
        ' Third fragment closes persona(3, 2). The entry shows three display lines.
        persona(3, 2) = persona(3, 2) & "finansowe są zawsze metodycznie zaplanowane."
        ' The space at the end of this fragment is the only thing separating komunikowaniem from
        ' się, since no vbCrLf sits between the two fragments. persona(3, 3) is the one entry in
        ' row 3 whose first two fragments share a display line.
        persona(3, 3) = "Nadzwyczajne zdolności intelektualne. Zdolności i zainteresowanie komunikowaniem "
        persona(3, 3) = persona(3, 3) & "się we wszelki możliwy sposób." & vbCrLf
        ' With its first two fragments joined, persona(3, 3) has four fragments but only two
        ' vbCrLf pairs, so it shows three display lines: four fragments minus one join gives
        ' three.
        persona(3, 3) = persona(3, 3) & "Charakterystyczne są częste krótkie podróże i częste kontakty z rodzeństwem i sąsiadami." & vbCrLf
        ' Final fragment, ending on a full stop with no break, so the stored text ends exactly at
        ' that character.
        persona(3, 3) = persona(3, 3) & "Jesteś biegły w znajdowaniu praktycznych rozwiązań wszelkiego rodzaju problemów."
        ' Entries under the MERKURY label use row 3. The second index follows the house number
        ' directly, so this slot, persona(3, 4), holds the house-4 text.
        persona(3, 4) = "Duża aktywność umysłowa i wychowawcza w obrębie domu. Dom może służyć jako miejsce pracy zawodowej." & vbCrLf
        ' The vbCrLf after intelektualnych cuts a sentence, so the third display line of
        ' persona(3, 4) opens with w gronie rodzinnym before the final sentence.
        persona(3, 4) = persona(3, 4) & "Tendencja do posiadania olbrzymiej biblioteki domowej i spędzania wiele czasu na zajęciach intelektualnych" & vbCrLf
        persona(3, 4) = persona(3, 4) & "w gronie rodzinnym. Częstym zmianom może ulegać sytuacja domowa lub miejsce zamieszkania."
        ' persona(3, 5) is the only row-3 entry with five fragments, giving four vbCrLf pairs and
        ' five display lines.
        persona(3, 5) = "Zainteresowania intelektualne działalnością artystyczną i twórczością." & vbCrLf
        persona(3, 5) = persona(3, 5) & "Skłaniasz się ku tym formom sztuki, które służą nauczaniu, względnie propagandzie." & vbCrLf
        ' The sentence begun here runs past the vbCrLf after swoje and ends on the next display
        ' line with intelektualne osiągnięcia.
        persona(3, 5) = persona(3, 5) & "Potrafisz wyrażać swe myśli w słowie i piśmie skutecznie i z dozą dramatyzmu, pragniesz być doceniany za swoje" & vbCrLf
        persona(3, 5) = persona(3, 5) & "intelektualne osiągnięcia. Lubujesz się w grach pobudzających intelekt, takich jak np. szachy, brydż." & vbCrLf
        ' Fifth fragment closes persona(3, 5). It is a complete sentence, so the last display line
        ' carries nothing left over from the fourth.
        persona(3, 5) = persona(3, 5) & "Czujesz romantyczny pociąg do intelektualistów, którzy stymulują Cię duchowo."
        ' House-6 slot of row 3. Both of its breaks fall mid-sentence, after technikach and after
        ' dokładne, so only the last display line ends on a full stop.
        persona(3, 6) = "Pracujesz dokładnie i metodycznie, stawiasz sobie za zadanie zdobycie aktualnych informacji o nowych technikach" & vbCrLf
        persona(3, 6) = persona(3, 6) & "i wynikach badań w interesujących Cię dziedzinach. Troszczysz się o higienę osobistą i staranny ubiór, dokładne" & vbCrLf
        persona(3, 6) = persona(3, 6) & "wypełnianie obowiązków. Nie tolerujesz nieporządku w swym otoczeniu. Tendencja do nadmiernej pracy i perfekcjonizm."
        ' House-7 slot of row 3. Its first fragment alone holds three sentences, so its first
        ' display line carries all three.
        persona(3, 7) = "Dążysz do wymiany myśli i współpracy umysłowej z innymi. Wolisz pracować wspólnie. Interesujesz się tym co myślą inni." & vbCrLf
        ' Middle fragment of persona(3, 7). Its break falls after lub, so the description of the
        ' partner runs over onto the third display line.
        persona(3, 7) = persona(3, 7) & "Dążysz do wczesnego zawarcia małżeństwa z osobą wykształconą i inteligentną, pracującą w tym samym miejscu lub" & vbCrLf
        persona(3, 7) = persona(3, 7) & "spokrewnioną, często młodszą. W kontaktach międzyludzkich dążysz ku intelektualistom. Pociąga Cię psychologia."
        ' House-8 slot of row 3, with three fragments and two breaks. The break after obmyślasz
        ' leaves the next display line starting with the words that complete that clause.
        persona(3, 8) = "Zainteresowanie głębszymi problemami nauki i ezoteryką. Jesteś zazwyczaj dyskretny, tworzysz plany w sekrecie, obmyślasz" & vbCrLf
        ' The break after motywacji cuts a sentence, so the third display line of persona(3, 8)
        ' begins with ludzkiego zachowania.
        persona(3, 8) = persona(3, 8) & "wysoce pomysłowe strategie. Kochasz tajemnice i intrygi. Masz zdolności do odkrywania sekretów i motywacji" & vbCrLf
        persona(3, 8) = persona(3, 8) & "ludzkiego zachowania. Nie zapominasz złego postępowania i lekceważenia ze strony innych ludzi."
        ' House-9 slot of row 3. Each of its four fragments is exactly one sentence ending in a
        ' full stop, so four fragments give three breaks and four one-sentence display lines.
        persona(3, 9) = "Zainteresowania filozofią, prawodawstwem i wyższą edukacją." & vbCrLf
        persona(3, 9) = persona(3, 9) & "Twoje decyzje są oparte zarówno na etycznych i moralnych, jak i na praktycznych rozważaniach." & vbCrLf
        persona(3, 9) = persona(3, 9) & "Zainteresowanie zarówno poglądami jak i rzeczywistością." & vbCrLf
        persona(3, 9) = persona(3, 9) & "Uwielbiasz podróżować i jesteś bardzo ciekawy obcych krajów i kultur."
        ' House-10 slot of row 3. The break before the last fragment falls inside a sentence, so
        ' the fourth display line is just the four words i w kontaktach publicznych.
        persona(3, 10) = "Zdobywasz wykształcenie z powodu ambicji zawodowych." & vbCrLf
        persona(3, 10) = persona(3, 10) & "Masz talent organizacyjny i umiejętność planowania na przyszłość. Twoja droga życiowa jest celowa i wynika" & vbCrLf
        ' Third fragment of persona(3, 10). The sentence about speaking talent continues past this
        ' break into the short fourth line.
        persona(3, 10) = persona(3, 10) & "z przemyślanych planów. Jesteś bystry, masz talent krasomówczy i zręczność w kierowaniu interesami" & vbCrLf
        persona(3, 10) = persona(3, 10) & "i w kontaktach publicznych."
        ' House-11 slot of row 3, with four fragments and three breaks, giving four display lines.
        persona(3, 11) = "Jesteś żywo zainteresowany komunikowaniem się i wymianą idei z przyjaciółmi i w grupach." & vbCrLf
        persona(3, 11) = persona(3, 11) & "Masz umiłowanie prawdy, bezstronność i zdolność do oryginalnego i obiektywnego myślenia." & vbCrLf
        persona(3, 11) = persona(3, 11) & "Twoja postawa jest bezosobowa, ale przyjacielska.Chętnie wymieniasz poglądy i nawiązujesz kontakty z każdym," & vbCrLf
        ' Last fragment of persona(3, 11). It finishes the sentence begun on the previous display
        ' line.
        persona(3, 11) = persona(3, 11) & "nie zwracając uwagi na jego pochodzenie czy styl życia."
        ' House-12 slot closes row 3 with two fragments, one break and two display lines, holding
        ' one sentence on the first line and two on the second.
        persona(3, 12) = "Myślenie jest pod silnym wpływem nieświadomości. Decyzje opierają się raczej na uczuciu niż logicznym rozumowaniu." & vbCrLf
        persona(3, 12) = persona(3, 12) & "Rzadko manifestujesz swe uczucia czy myśli. Często jesteś nieśmiały i wahasz się mówić to, co naprawdę myślisz."
        'WENUS
        persona(4, 1) = "Posiadasz urodę, wdzięk osobisty, ujmujące maniery i przyjazne usposobienie. Poszukujesz towarzystwa," & vbCrLf
        ' Second of four fragments in persona(4, 1). Its trailing comma and vbCrLf split a
        ' sentence, so the third display line starts with które.
        persona(4, 1) = persona(4, 1) & "chętnie zawierasz przyjaźnie i związki miłosne. Kochasz się w pięknych strojach, a także drobiazgach," & vbCrLf
        persona(4, 1) = persona(4, 1) & "które uświetniają twoją postać. Dzięki swej towarzyskiej naturze posiadasz duże grono znajomych." & vbCrLf
        ' Fourth fragment closes persona(4, 1): three vbCrLf pairs, four display lines.
        persona(4, 1) = persona(4, 1) & "Posiadasz uzdolnienia w kierunku sztuk plastycznych, muzyki czy poezji."
        ' Entries under the WENUS label use row 4. Given the house themes, persona(4, 7) holds the
        ' marriage and partnership text and persona(4, 10) the career text.
        persona(4, 2) = "Umiłowanie wszelkiego piękna, które można nabyć za pieniądze. Dążysz także do bogactwa w celu zapewnienia" & vbCrLf
        ' Middle fragment of persona(4, 2). The break above it cuts a sentence after zapewnienia,
        ' so this display line opens by finishing that sentence.
        persona(4, 2) = persona(4, 2) & "sobie pozycji społecznej. Masz talent do interesów, szczególnie związanych ze sztuką." & vbCrLf
        ' Third fragment closes the house-2 slot of row 4, giving three display lines.
        persona(4, 2) = persona(4, 2) & "Poparcie dzięki kontaktom towarzyskim i od przyjaciół, co umożliwia zdobycie wpływowej pozycji i bogactwa."
        ' House-3 slot of row 4, with four fragments. The break after związków in the third
        ' fragment leaves the fourth display line as a short four-word ending.
        persona(4, 3) = "Zainteresowanie intelektualnymi przedsięwzięciami natury artystycznej i kulturalnej." & vbCrLf
        persona(4, 3) = persona(4, 3) & "Zamiłowanie do literatury i poezji oraz umiejętność harmonijnej wymiany myśli w formie pisemnej lub ustnej." & vbCrLf
        persona(4, 3) = persona(4, 3) & "Charakteryzuje Cię ciągły ruch, często podróżujesz. Masz skłonności do intelektualnego analizowania związków" & vbCrLf
        persona(4, 3) = persona(4, 3) & "miłosnych i kontaktów towarzyskich."
        ' House-4 slot of row 4, with three fragments and two breaks.
        persona(4, 4) = "Uczuciowe przywiązanie do ogniska domowego i miejsca zamieszkania. Związki z członkami rodziny są harmonijne." & vbCrLf
        persona(4, 4) = persona(4, 4) & "Chętnie zapraszasz swych bliskich przyjaciół do swojego domu. Masz sentyment do posiadłości ziemskich, hodowli" & vbCrLf
        ' This fragment ends in a space after the full stop and nothing follows it, so persona(4,
        ' 4) as stored ends with that space. Code that compares or measures the whole text has to
        ' count it.
        persona(4, 4) = persona(4, 4) & "kwiatów i piękna przyrody swojego kraju. "
        ' House-5 slot of row 4. The second break falls after talent, inside a sentence, so the
        ' third display line opens with szczególnie aktorski.
        persona(4, 5) = "Masz naturę romantyczną, uwielbiasz rozrywki. Emanujesz wielką radością życia, masz pogodne usposobienie." & vbCrLf
        persona(4, 5) = persona(4, 5) & "Niezwykle ważne dla Ciebie są romanse i związki miłosne. Kochasz sztukę, możesz mieć autentyczny talent," & vbCrLf
        persona(4, 5) = persona(4, 5) & "szczególnie aktorski. Masz głębokie przywiązanie do dzieci."
        ' House-6 slot of row 4. Its four fragments each end on a full stop and give four display
        ' lines, each of which closes a sentence.
        persona(4, 6) = "Związki towarzyskie i romantyczne wiążą się z pracą zawodową. Chętnie działasz na niwie artystycznej lub społecznej." & vbCrLf
        persona(4, 6) = persona(4, 6) & "Bardzo lubisz swoją pracę, współpracujesz harmonijnie ze swymi kolegami, podwładnymi i przełożonymi." & vbCrLf
        persona(4, 6) = persona(4, 6) & "Umiłowanie pięknych form, strojów i zdolności do szycia oraz projektowania odzieży." & vbCrLf
        persona(4, 6) = persona(4, 6) & "Kochasz pieski i inne małe zwierzęta."
        ' House-7 slot of row 4, marriage and partners. Both breaks fall mid-sentence, after
        ' małżeństwo and after sporne, so the second and third sentences each run over two display
        ' lines.
        persona(4, 7) = "Masz ujmujący sposób bycia i zwracania uwagi na innych. Ważne są dla Ciebie bliskie przyjaźnie i małżeństwo," & vbCrLf
        persona(4, 7) = persona(4, 7) & "w którym szukasz szczęścia i spełnienia w miłości. Niechętnie wikłasz się w procesy sądowe, a sprawy sporne" & vbCrLf
        persona(4, 7) = persona(4, 7) & "starasz się załatwić polubownie."
        ' The dash after ludzi is a literal en dash character, not an ASCII hyphen, so like the
        ' Polish letters it stays correct only while the source file keeps its encoding.
        persona(4, 8) = "Zmysłowość trudna do opanowania. Masz bardzo intensywne uczucia wobec innych ludzi – albo ich bardzo lubisz," & vbCrLf
        persona(4, 8) = persona(4, 8) & "albo nie znosisz. Tylko głębokie, intensywne relacje mają dla Ciebie znaczenie. Duża ofiarność i oddanie" & vbCrLf
        persona(4, 8) = persona(4, 8) & "w stosunku do osoby kochanej."
        ' House-9 slot of row 4. Its second break, after religijną, cuts a sentence that ends on
        ' the third display line.
        persona(4, 9) = "Zamiłowanie do filozofii, religii i sztuki. Chętnie podejmujesz długie podróże dla przyjemności." & vbCrLf
        persona(4, 9) = persona(4, 9) & "Możesz żywić szczególne sympatie do cudzoziemców lub innej rasy czy religii. Lubujesz się w muzyce religijnej," & vbCrLf
        persona(4, 9) = persona(4, 9) & "w historii sztuki i kultury, którym chętnie poświęcasz fachowe studia."
        ' House-10 slot of row 4, with four fragments. Its last break falls inside the sentence
        ' about love, after traktujesz.
        persona(4, 10) = "Posiadasz talent artystyczny, masz szansę zdobycia uznania. Zabiegasz o dobre i przyjacielskie stosunki" & vbCrLf
        persona(4, 10) = persona(4, 10) & "z przełożonymi i osobami wpływowymi. Nie folgujesz swoim zachciankom i potrafisz je dobrze kontrolować." & vbCrLf
        persona(4, 10) = persona(4, 10) & "Planujesz skrupulatnie i działasz najskuteczniej, gdy robisz wszystko z umiarem. Sprawy miłości traktujesz" & vbCrLf
        ' This fragment begins with a space and follows a vbCrLf, so the fourth display line of
        ' persona(4, 10) starts with one space character rather than with the word poważnie.
        persona(4, 10) = persona(4, 10) & " poważnie, choć nie potrafisz uzewnętrzniać swych uczuć."
        ' House-11 slot of row 4. Four fragments and three breaks make four display lines.
        persona(4, 11) = "Idealistyczne podłoże wszelakich związków, ich zawieranie dzięki działalności grupowej." & vbCrLf
        persona(4, 11) = persona(4, 11) & "Wybierasz na przyjaciół osoby w jakiś sposób oryginalne, ciekawe, z którymi nie można się nudzić," & vbCrLf
        persona(4, 11) = persona(4, 11) & "wielu z kręgów artystycznych. Twoje nadzieje i pragnienia częstokroć spełniają się." & vbCrLf
        persona(4, 11) = persona(4, 11) & "Dobrze pracuje Ci się z innymi przy projektach grupowych i zadaniach zespołowych."
        ' House-12 slot closes row 4 with four fragments. The first and third breaks, after
        ' tajemnicy and after podświadomości, fall inside sentences.
        persona(4, 12) = "Umiłowanie ciszy i samotności. Kontakty osobiste i przyjacielskie często są utrzymywane w tajemnicy," & vbCrLf
        persona(4, 12) = persona(4, 12) & "może dojść do afer miłosnych. Nieśmiałość w towarzystwie może prowadzić do samotności lub zawodów miłosnych." & vbCrLf
        persona(4, 12) = persona(4, 12) & "Jesteś osobą rozmarzoną, o wielkiej wyobraźni. Przeżycia i wiele zachowań jest pod silnym wpływem podświadomości," & vbCrLf
        persona(4, 12) = persona(4, 12) & "stanowi ona też źródło głębokiej inspiracji artystycznej."
        'MARS
        persona(5, 1) = "Masz ogromną ilość energii, agresywność i popędliwość. Musisz być bezpośrednio włączony w działanie." & vbCrLf
        ' The first two breaks of persona(5, 1) fall after full stops, and the last two fall
        ' mid-sentence, after sportu and after typem.
        persona(5, 1) = persona(5, 1) & "Możesz osiągnąć lepsze wyniki, gdy nauczysz się najpierw pomyśleć, zanim podejmiesz działanie." & vbCrLf
        persona(5, 1) = persona(5, 1) & "Twój zmysł współzawodnictwa sprawia, że pragniesz uznania i publicznego poklasku. Zamiłowanie do sportu" & vbCrLf
        persona(5, 1) = persona(5, 1) & "i innych form fizycznego wysiłku. Ze względu na zdolność do działania, pewność siebie i odwagę jesteś typem" & vbCrLf
        ' Fifth fragment closes persona(5, 1). Its four breaks give five display lines, and the
        ' last line is the end of a sentence begun on the fourth.
        persona(5, 1) = persona(5, 1) & "przywódcy, ale niekoniecznie menażera."
        ' Entries under the MARS label use row 5, filled house by house from persona(5, 2) on.
        persona(5, 2) = "Operatywność w interesach, lubisz konkurencję. Często wyczerpujesz własne zasoby, ledwo je zdobędziesz," & vbCrLf
        ' Second of four fragments in persona(5, 2). The break above, after zdobędziesz, splits a
        ' sentence, so this display line opens with its second half.
        persona(5, 2) = persona(5, 2) & "należałoby poddawać swe wydatki dokładnej kontroli. Walczysz w obronie swej osobistej własności." & vbCrLf
        persona(5, 2) = persona(5, 2) & "Wpadasz w słuszny gniew, kiedy inni zagarniają coś, co nie należy do nich. Z drugiej strony możesz odrzucić" & vbCrLf
        ' Fourth fragment closes the house-2 slot of row 5: four fragments, three breaks, four
        ' display lines.
        persona(5, 2) = persona(5, 2) & "dobra materialne w celu osiągnięcia zaszczytów i zrobienia lepszego wrażenia."
        ' House-3 slot of row 5, with four fragments. The third break, after reportera, leaves lub
        ' komentatora politycznego to open the fourth display line.
        persona(5, 3) = "Aktywność i agresywność intelektualna. Umysłowa ruchliwość zapewnia szybką reakcję w krytycznych sytuacjach." & vbCrLf
        persona(5, 3) = persona(5, 3) & "Tym niemniej występuje tendencja do pochopnego wnioskowania. Zachowanie bezpośrednie, a czasem sarkazm." & vbCrLf
        persona(5, 3) = persona(5, 3) & "Agresywność w zdobywaniu i rozpowszechnianiu informacji, przez co jesteś doskonałym materiałem na reportera" & vbCrLf
        persona(5, 3) = persona(5, 3) & "lub komentatora politycznego. Na co dzień bardzo duża ruchliwość, lubisz krótkie podróże."
        ' House-4 slot of row 5. Four fragments give four display lines, and the first and third
        ' breaks, after ulepszyć and after mogą się, cut sentences.
        persona(5, 4) = "Wiele energii poświęcasz sprawom domowym. Masz smykałkę majsterkowicza. Wkładasz wiele wysiłku, aby ulepszyć" & vbCrLf
        persona(5, 4) = persona(5, 4) & "otoczenie domowe. Pragniesz w domu grać pierwsze skrzypce, co może to spowodować spory w rodzinie." & vbCrLf
        persona(5, 4) = persona(5, 4) & "Powinieneś kontrolować własne emocje, co umożliwi osiągnięcie harmonii domowej. Stosunki rodzinne mogą się" & vbCrLf
        persona(5, 4) = persona(5, 4) & "zacieśnić, jeśli opuścisz dom rodzinny. Silny organizm i energia, która utrzymuje się do późnego wieku."
        ' House-5 slot of row 5. Its first break falls after miłości, inside a sentence, so the
        ' second display line opens with i zaspokojenia.
        persona(5, 5) = "Oddajesz się przyjemnościom. Jesteś agresywny i pełen ekspresji w swych intensywnych dążeniach do miłości" & vbCrLf
        persona(5, 5) = persona(5, 5) & "i zaspokojenia seksualnego. Skłonności seksualne mogą zaowocować pozamałżeńskim dzieckiem." & vbCrLf
        persona(5, 5) = persona(5, 5) & "Masz predyspozycje artystyczne do rzeźbiarstwa. Kochasz rywalizację sportową. Zdolności przywódcze, uznanie" & vbCrLf
        persona(5, 5) = persona(5, 5) & "i autorytet przy pracy z dziećmi i młodzieżą. Potrafisz wzbudzić zainteresowanie i tym samym osiągnąć z" & vbCrLf
        ' Fifth fragment closes persona(5, 5). The break above it follows the one-letter word z,
        ' so the previous display line ends on a single letter and this line continues the
        ' sentence.
        persona(5, 5) = persona(5, 5) & "uczniami dobre wyniki."
        ' House-6 slot of row 5, with four fragments. All three of its breaks cut sentences, after
        ' maszyn, leniuchów and dobrze.
        persona(5, 6) = "Energia i fachowość wyrażana poprzez pracę, która zazwyczaj wiąże się z używaniem ostrych narzędzi lub maszyn" & vbCrLf
        persona(5, 6) = persona(5, 6) & "dużej mocy. Jesteś zdolny do ciężkiej i wymagającej dużego wysiłku pracy. Masz mało cierpliwości dla leniuchów" & vbCrLf
        persona(5, 6) = persona(5, 6) & "i darmozjadów. W swym zawodzie wykazujesz zręczność i precyzję, czerpiąc poczucie wartości z dobrze" & vbCrLf
        persona(5, 6) = persona(5, 6) & "wykonywanej pracy."
        ' House-7 slot of row 5. All three breaks cut sentences, so the fourth display line holds
        ' the single word rywalizować.
        persona(5, 7) = "Jesteś aktywnie zaangażowany w sprawy partnerskie lub pracujesz na forum publicznym. Masz szerokie kontakty" & vbCrLf
        persona(5, 7) = persona(5, 7) & "z otoczeniem. Lubisz współpracować, dzięki czemu możesz mieć osiągnięcia. Powinieneś nauczyć się taktownego" & vbCrLf
        persona(5, 7) = persona(5, 7) & "i dyplomatycznego postępowania z innymi. Możesz współdziałać z innymi z egoistycznych pobudek lub bezsensownie" & vbCrLf
        persona(5, 7) = persona(5, 7) & "rywalizować."
        persona(5, 8) = persona(5, 8) & "Silne żądze i uczucia, energia i żelazna wola. Charakterystyczna jest agresywność w odniesieniu" & vbCrLf
        persona(5, 8) = persona(5, 8) & "do pieniędzy innych ludzi. Należy się spodziewać silnych żądzy seksualnych. Chętnie prowadzisz tajemniczą" & vbCrLf
        persona(5, 8) = persona(5, 8) & "działalność z różnych pobudek, zarówno dobrych, jak i złych.  Może wystąpić zainteresowanie ezoteryką, siłami" & vbCrLf
        persona(5, 8) = persona(5, 8) & "medialnymi i życiem po śmierci."
        persona(5, 9) = persona(5, 9) & "Jesteś zainteresowany podróżami, sportem oraz sprawami religii, filozofii i wykształcenia." & vbCrLf
        persona(5, 9) = persona(5, 9) & "Umysł masz wystarczająco rozwinięty, aby szeroko ogarniać sprawy życia. Jesteś zainteresowany działaniem," & vbCrLf
        persona(5, 9) = persona(5, 9) & "jesteś przy tym przekonany o swych racjach. Poszukujesz nowych i bogatych treścią doświadczeń, przez podróże" & vbCrLf
        persona(5, 9) = persona(5, 9) & "do odległych krajów albo w kierunku studiów filozoficznych czy temu podobnych."
        ' House-10 slot of row 5, with three fragments. The second break, after wybitnego, splits
        ' a sentence.
        persona(5, 10) = "Pragniesz uznania i stanowiska. Jesteś niezwykle energiczny w dążeniu do kariery, masz silną potrzebę rywalizacji." & vbCrLf
        persona(5, 10) = persona(5, 10) & "Masz inicjatywę i zręczność przy podejmowaniu praktycznych przedsięwzięć. Masz predyspozycje na wybitnego" & vbCrLf
        persona(5, 10) = persona(5, 10) & "przywódcę politycznego. Umiejętność walki oraz zawodowe ambicje mogą przynieść Ci uznanie i sławę."
        ' House-11 slot of row 5, with two fragments. The single break falls after zmysł, so the
        ' second display line opens with wynalazczy.
        persona(5, 11) = "Energia jest skierowana ku przyjaźniom i stowarzyszeniom. Mogą wystąpić uzdolnienia do mechaniki a nawet zmysł" & vbCrLf
        persona(5, 11) = persona(5, 11) & "wynalazczy. Gotowy jesteś do działania na polu reform społecznych."
        ' House-12 slot of row 5, with four fragments. The first two end on full stops, while the
        ' third breaks after zamkniętych.
        persona(5, 12) = "Pragnienia i działania są pod silnym wpływem podświadomości. Ukrywasz własne pragnienia i działania." & vbCrLf
        persona(5, 12) = persona(5, 12) & "Tendencje do działania w sekrecie, aby uniknąć otwartej konfrontacji z innymi." & vbCrLf
        persona(5, 12) = persona(5, 12) & "Praca i przedsięwzięcia podejmowane są w skrytości i odosobnieniu. Chętnie pracujesz w zamkniętych" & vbCrLf
        persona(5, 12) = persona(5, 12) & "instytucjach, gdzie możesz zamaskować lub zatrzeć własną tożsamość. Możesz mieć tajemne związki seksualne."

        'JOWISZ
        persona(7, 1) = "Optymistyczna i towarzyska natura. Masz silne przekonania religijne i moralne, predyspozycje do przywództwa" & vbCrLf
        ' Second of four fragments in persona(7, 1). Its three breaks fall after przywództwa,
        ' zaufania and zaufanie, each inside a sentence.
        persona(7, 1) = persona(7, 1) & "duchowego lub naukowego. Koncentrujesz się na jasnych stronach życia. Jesteś osobą uczciwą i godną zaufania," & vbCrLf
        persona(7, 1) = persona(7, 1) & "przyjacielską i życzliwą, a przez to popularną i lubianą. Twój optymizm i pewność siebie wzmacniają zaufanie" & vbCrLf
        ' Last fragment of persona(7, 1). It first finishes the sentence cut at the break above,
        ' then adds one more.
        persona(7, 1) = persona(7, 1) & "innych. Zachowujesz się z godnością, szczególnie w późniejszym wieku."
        ' House-2 slot of row 7, with two fragments and one break after nieprzewidziane, inside a
        ' sentence.
        persona(7, 2) = "Ekspansywność umożliwiająca zdobycie pieniędzy i dóbr. W sprawach interesów nie bierzesz poprawki na nieprzewidziane" & vbCrLf
        persona(7, 2) = persona(7, 2) & "wydatki. Działalność może mieć związek z psychologią, wychowaniem, fundacjami, podróżami i publikowaniem."
        ' House-3 slot of row 7, built from four fragments into four display lines.
        persona(7, 3) = "Umysłowość optymistyczna i ukierunkowana na sprawy intelektualne. Jesteś dobrym analitykiem i jasno wypowiadającym" & vbCrLf
        persona(7, 3) = persona(7, 3) & "się komentatorem spraw społecznych lub politycznych. Sposób myślenia jest raczej konserwatywny, przyjmujeszm" & vbCrLf
        persona(7, 3) = persona(7, 3) & "istniejący system w artości. Interesujesz się sprawami społecznymi i wszelkimi formami pisemnej lub ustnej" & vbCrLf
        persona(7, 3) = persona(7, 3) & "komunikacji. Lubisz podróże."
        ' House-4 slot of row 7, with three fragments. The breaks after religijnych and after się
        ' both fall inside sentences.
        persona(7, 4) = "Szczęśliwe stosunki rodzinne, żyjesz w zgodzie i bezpieczeństwie. Zgodność w rodzinie co do poglądów religijnych" & vbCrLf
        persona(7, 4) = persona(7, 4) & "i moralnych. Starasz się zapewnić swym dzieciom dobre wychowanie religijne i moralne. Dom może stać się" & vbCrLf
        persona(7, 4) = persona(7, 4) & "centrum działalności religijnej, filozoficznej, wychowawczej czy społecznej."
        ' House-5 slot of row 7. The first break falls after zamiłowanie, inside a sentence, and
        ' the second comes after a full stop.
        persona(7, 5) = "Jesteś twórczy w dziedzinie sztuki, wychowania, sportu i wszelkich spraw dotyczących dzieci. Szczególne zamiłowanie" & vbCrLf
        persona(7, 5) = persona(7, 5) & "do młodych ludzi, możesz być znakomitym nauczycielem, doradcą lub opiekunem młodzieży. Masz szczęście w miłości." & vbCrLf
        persona(7, 5) = persona(7, 5) & "Chętnie zajmujesz się operacjami giełdowymi, inwestycjami, wychowaniem, sztuką lub rozrywką."
        ' House-6 slot of row 7, with four fragments. The first three each break mid-sentence,
        ' after wnieść, pomagania and inne.
        persona(7, 6) = "Aktywne zainteresowanie działalnością usługową i wykonywaniem konstruktywnej pracy. Pragniesz wnieść" & vbCrLf
        persona(7, 6) = persona(7, 6) & "swój wkład w dzieło poprawy stosunków społecznych i dobrobytu społeczeństwa. Chęć pomagania" & vbCrLf
        persona(7, 6) = persona(7, 6) & "chorym ludziom. Interesuje Cię misyjna praca medyczna, duchowe metody leczenia, masaż,homeopatia i inne" & vbCrLf
        persona(7, 6) = persona(7, 6) & "formy przyrodolecznictwa. W pracy odznaczasz się sumiennością i niezawodnością, zdobywasz szacunek i uznanie."
        ' House-7 slot of row 7, with four fragments. Each of its three breaks splits a sentence.
        persona(7, 7) = "Jesteś do innych otwarty, życzliwy i przyjaźnie nastawiony, a twój system wartości jest rozsądny, co zapowiada" & vbCrLf
        persona(7, 7) = persona(7, 7) & "szczęście w małżeństwie i partnerstwie. W stosunku do innych ludzi postępujesz uczciwie i fair, oczekując" & vbCrLf
        persona(7, 7) = persona(7, 7) & "od nich tego samego. Dobrze prosperują twoje interesy, ponieważ potrafisz dokonać dobrego wyboru współpracowników" & vbCrLf
        persona(7, 7) = persona(7, 7) & "i jesteś w stosunku do nich szczery. Przejawiasz otwartą, pozbawioną egoizmu miłość do bliźniego."
        ' House-8 slot of row 7, with two fragments. The break falls after ubezpieczeniami, inside
        ' a list.
        persona(7, 8) = "Masz predyspozycje do prowadzenia interesów związanych z usługami pogrzebowymi, ubezpieczeniami," & vbCrLf
        persona(7, 8) = persona(7, 8) & "poradnictwem podatkowym i fundacjami.Wykazujesz duże zainteresowanie życiem po śmierci w kontekście religii."
        ' House-9 slot of row 7, with four fragments and four display lines.
        persona(7, 9) = "Głębokie umiłowanie filozofii, nauki, religii. Jesteś żywo zainteresowany wszelkimi systemami kodyfikującymi" & vbCrLf
        persona(7, 9) = persona(7, 9) & "myśl, łącznie z prawem, religią, filozofią i nauką. Zwykle starasz się opanować maksymalny do swych możliwości" & vbCrLf
        ' This fragment ends in a space just before vbCrLf, so the third display line of
        ' persona(7, 9) carries a trailing space after studiować.
        persona(7, 9) = persona(7, 9) & "zasób wiadomości. Jesteś tolerancyjny w zrozumieniu innych i bardzo serdeczny. Lubisz podróże, pragniesz studiować " & vbCrLf
        persona(7, 9) = persona(7, 9) & "i poznawać obce kultury i kraje."
        ' House-10 slot of row 7, with four fragments. The first ends on a full stop and the next
        ' two end inside sentences.
        persona(7, 10) = "W działaniach zawodowych i obowiązkach publicznych kierujesz się religijnymi i etycznymi zasadami." & vbCrLf
        persona(7, 10) = persona(7, 10) & "Masz znaczne ambicje zawodowe, a także uczciwość i niezawodność w wykonywaniu obowiązków zawodowych" & vbCrLf
        persona(7, 10) = persona(7, 10) & "i publicznych. Talent organizacyjny i zręczność w kierowaniu. Masz dobrą reputację i jesteś uważany za filar" & vbCrLf
        persona(7, 10) = persona(7, 10) & "społeczeństwa. Dążysz do zdobycia wyższego wykształcenia. Zachowujesz się w sposób godny."
        ' House-11 slot of row 7: four fragments, three breaks, four display lines.
        persona(7, 11) = "Jesteś miły dla swych przyjaciół, troszczysz się o dobro innych. Jesteś lubiany, masz wielu przyjaciół," & vbCrLf
        persona(7, 11) = persona(7, 11) & "którzy są dla Ciebie uczynni i pomocni. Zawsze możesz liczyć na radę i pomoc od nich, co zresztą sam stale" & vbCrLf
        persona(7, 11) = persona(7, 11) & "czynisz. Umiejętność współpracy i ciągłe związki z przyjaciółmi umożliwiają podejmowanie rozległych," & vbCrLf
        persona(7, 11) = persona(7, 11) & "konstruktywnych i skutecznych przedsięwzięć."
        ' House-12 slot closes row 7. Four fragments give four display lines.
        persona(7, 12) = "Duże zainteresowanie zdobywaniem doświadczeń duchowych. Poszukujesz prawdy poprzez odosobnienie, medytacje" & vbCrLf
        persona(7, 12) = persona(7, 12) & "i badania introspekcyjne. Oddajesz się ludziom w potrzebie. Znajdujesz emocjonalną satysfakcję pomagając innym." & vbCrLf
        persona(7, 12) = persona(7, 12) & "Masz zdolność czynienia przyjaciół ze swoich wrogów. Możesz liczyć na pomoc i poparcie w niebezpiecznych czasach," & vbCrLf
        persona(7, 12) = persona(7, 12) & "na co sobie zasłużysz wcześniejszą działalnością."
        'SATURN
        persona(8, 1) = "Poważne i pełne godności zachowanie. Jesteś odpowiedzialny, potrafisz wytrwale pracować, Twoje wypowiedzi" & vbCrLf
        persona(8, 1) = persona(8, 1) & "i działania są zawsze celowe. Sprawiasz wrażenie osoby zimnej i szorstkiej. Charakteryzujesz się" & vbCrLf
        persona(8, 1) = persona(8, 1) & "przejrzystym myśleniem i wyjątkowym poczuciem sprawiedliwości. Potrafisz za to być oddanym przyjacielem," & vbCrLf
        ' Last fragment of persona(8, 1). It holds the end of one sentence and a whole second one.
        persona(8, 1) = persona(8, 1) & "a w niebezpieczeństwie możesz zapewnić praktyczną pomoc. Dążysz do zdobycia uznania i znaczenia poprzez ciężką pracę."
        ' Entries under the SATURN label use row 8. Like the other rows, it is filled in ascending
        ' house order, but the order of the statements does not matter as long as each entry's =
        ' line comes before its & lines.
        persona(8, 2) = "Ambicja i duża pracowitość w sprawach związanych z finansami i materialnym posiadaniem. Obrotność w interesach," & vbCrLf
        ' Second of four fragments in persona(8, 2). Every break in this entry cuts a sentence.
        persona(8, 2) = persona(8, 2) & "wszystkie zakupy wartościujesz. Przywiązujesz olbrzymie znaczenie do zabezpieczenia finansowego swej starości," & vbCrLf
        persona(8, 2) = persona(8, 2) & "nigdy nie wydatkujesz pieniędzy lekkomyślnie. Duża przezorność wynika z głębokiej obawy przed ubóstwem, co też" & vbCrLf
        persona(8, 2) = persona(8, 2) & "pozwala na osiągnięcie dobrobytu."
        ' House-3 slot of row 8, with four fragments and four display lines. All three breaks fall
        ' mid-sentence.
        persona(8, 3) = "Dyscyplina umysłowa i praktyczność. Pomysły są oceniane pod kątem ich użyteczności. Charakteryzujesz się" & vbCrLf
        persona(8, 3) = persona(8, 3) & "zawsze rozwagą. Z racji swego metodycznego i wytrwałego sposobu myślenia, wykazujesz się uzdolnieniami" & vbCrLf
        persona(8, 3) = persona(8, 3) & "matematycznymi, a także w kierunku nauk przyrodniczych. Zawierając umowy jesteś staranny, podpisując zobowiązania" & vbCrLf
        persona(8, 3) = persona(8, 3) & "jesteś przezorny. Nie przepadasz za podróżami, chyba że się to wiąże z interesami."
        ' House-4 slot of row 8, with three fragments. The second break, after tych, falls inside
        ' a sentence.
        persona(8, 4) = "Duża odpowiedzialność za dom i rodzinę. Twarda walka o bezpieczeństwo swego domu i utrzymania rodziny." & vbCrLf
        persona(8, 4) = persona(8, 4) & "Wykazujesz staranność w sprawach dotyczących domu oraz posiadanych dóbr. Troszczysz się o zachowanie tych" & vbCrLf
        persona(8, 4) = persona(8, 4) & "wartości, chcąc zabezpieczyć się na starość. W późniejszym wieku silne cechy samotnicze i domatorskie."
        ' House-5 slot of row 8, with four fragments. The first break comes right after the word
        ' i, so that display line ends on a one-letter word.
        persona(8, 5) = "Poważne zobowiązania wobec własnych dzieci. Talent organizacyjny i konstruktorski w dziedzinie muzyki i" & vbCrLf
        persona(8, 5) = persona(8, 5) & "sztuk plastycznych. Potrafisz dobrze ulokować swoje zasoby gotówkowe. Jesteś raczej ostrożny w twórczej" & vbCrLf
        persona(8, 5) = persona(8, 5) & "kreacji siebie. Zachowujesz rezerwę w stosunku do sztuki i rozrywek. Twórcze środki wyrazu mogą służyć polityce" & vbCrLf
        persona(8, 5) = persona(8, 5) & "i prowadzeniu interesów. Twoja nieśmiałość jest przeszkodą na drodze do szczęścia i miłości."
        ' House-6 slot of row 8: four fragments, three breaks, four display lines.
        persona(8, 6) = "Zdolność do ciężkiej pracy i przydatność zawodowa. Traktujesz swoją pracę poważnie, zdobywasz wyjątkowe" & vbCrLf
        persona(8, 6) = persona(8, 6) & "kwalifikacje i wprawę. W związku ze swoją pracą czy świadomymi usługami przyjmujesz na siebie zazwyczaj" & vbCrLf
        persona(8, 6) = persona(8, 6) & "trudne zobowiązania, wobec czego należy mieć wzgląd na swoje zdrowie. Wzbudzasz respekt współpracowników," & vbCrLf
        persona(8, 6) = persona(8, 6) & "przełożonych i podwładnych. Dogłębne i analityczne myślenie."
        ' House-7 slot of row 8. Like house 5 of this row, its first display line ends on the
        ' one-letter word i before the break.
        persona(8, 7) = "Odznaczasz się odpowiedzialnością i sprawiedliwością we wszystkich ważnych związkach międzyludzkich i" & vbCrLf
        persona(8, 7) = persona(8, 7) & "sprawach publicznych. Pracujesz z innymi ciężko i sumiennie, jesteś odpowiedzialny za swe zadania." & vbCrLf
        persona(8, 7) = persona(8, 7) & "Jesteś niezawodnym pracownikiem i godnym zaufania kontrahentem umów. Potrafisz zapewnić sobie na przyszłość" & vbCrLf
        persona(8, 7) = persona(8, 7) & "dobrobyt i poprawić swój status dzięki współpracy z innymi."
        ' House-8 slot of row 8, with four fragments. The last is the short tail niekorzystnie na
        ' psychikę., three words after the break.
        persona(8, 8) = "Poczucie sprawiedliwości i odpowiedzialność w operowaniu mieniem zarówno swoim jak i innych. Możesz wiele" & vbCrLf
        persona(8, 8) = persona(8, 8) & "zarobić dzięki transakcjom przy użyciu powierzonych Ci środków. Możesz mieć duży strach przed śmiercią," & vbCrLf
        persona(8, 8) = persona(8, 8) & "który może się przejawiać w formie koszmarnych snów czy paranormalnych doświadczeń i może wpływać" & vbCrLf
        persona(8, 8) = persona(8, 8) & "niekorzystnie na psychikę."
        ' House-9 slot of row 8, with four fragments giving four display lines.
        persona(8, 9) = "Twoje poglądy są konserwatywne i tradycjonalne i oceniane z punktu widzenia ich wartości praktycznej i" & vbCrLf
        persona(8, 9) = persona(8, 9) & "znaczenia dla społeczeństwa. Liczysz się z opinią innych dotyczących twojej moralności." & vbCrLf
        persona(8, 9) = persona(8, 9) & "Pragniesz zdobyć stanowisko zapewniające władzę i autorytet w ważnych instytucjach religijnych lub placówkach." & vbCrLf
        persona(8, 9) = persona(8, 9) & "kształcenia. Podróże raczej w związku z pracą czy prestiżem, aniżeli dla przyjemności."
        ' House-10 slot of row 8: two fragments, with one break after stanowisk, inside a
        ' sentence.
        persona(8, 10) = "Masz zdolności organizacyjne i przywódcze oraz dalekowzroczność, co sprzyja osiągnięciu stanowisk" & vbCrLf
        persona(8, 10) = persona(8, 10) & "kierowniczych w polityce i interesach. Dążenie do zdobycia znaczącej pozycji góruje nad innymi pragnieniami."
        ' House-11 slot of row 8, with three fragments. The last holds only the two words twoje
        ' dojrzewanie. after a mid-sentence break.
        persona(8, 11) = "Poczucie odpowiedzialności i sprawiedliwości wobec przyjaciół i członków grupy. Masz skłonności do zawierania" & vbCrLf
        persona(8, 11) = persona(8, 11) & "przyjaźni z osobami starszymi, poważnymi i dbającymi o twoją karierę, a także mającymi korzystny wpływ na" & vbCrLf
        persona(8, 11) = persona(8, 11) & "twoje dojrzewanie."
        ' House-12 slot closes row 8 with three fragments and three display lines.
        persona(8, 12) = "Możesz być samotnikiem, spędzając wiele czasu z dala od ludzi lub pracując za kulisami wielkich instytucji," & vbCrLf
        persona(8, 12) = persona(8, 12) & "takich jak szpitale, wyższe uczelnie, spółki handlowe, organizacje zarządzające. Nadajesz się do pracy" & vbCrLf
        persona(8, 12) = persona(8, 12) & "jako psycholog lub w instytucji dobroczynnej. Trudno jest zdobyć uznanie."
        'URAN
        persona(9, 1) = "Jesteś uważany za osobę ekscentryczną, niezwykłą i w jakiś sposób postępową. Zmienność i stałe pragnienie" & vbCrLf
        persona(9, 1) = persona(9, 1) & "zmian i nowych przeżyć. Z trudem akceptujesz rutynowy tryb życia, emocje i przygody są często ważniejsze" & vbCrLf
        persona(9, 1) = persona(9, 1) & "od bezpieczeństwa. Pragniesz zajmować się sprawami nowymi, niezbadanymi i nieodkrytymi. Twoje poglądy" & vbCrLf
        ' Last fragment of persona(9, 1). It finishes the sentence started after poglądy on the
        ' display line above.
        persona(9, 1) = persona(9, 1) & "i cele stale się zmieniają, mogą oscylować od jednego do drugiego ekstremum."
        ' Entries under the URAN label use row 9. Text edited here only reaches the report through
        ' the index pair, so persona(9, 2) stays the house-2 text whatever the wording.
        persona(9, 2) = "Możesz posiadać wyjątkowe zdolności i metody zarobkowania. Zarabiasz i tracisz zarobki w sposób nagły." & vbCrLf
        persona(9, 2) = persona(9, 2) & "Pieniądze przeznaczasz chętnie na cele humanitarne i naukowe. Często pożyczasz pieniądze innym pieniądze,." & vbCrLf
        persona(9, 2) = persona(9, 2) & "lub od nich. Twój system wartości jesteś przeciwieństwem powszechnie przyjętego."
        ' House-3 slot of row 9, with three fragments and three display lines.
        persona(9, 3) = "Nieortodoksyjne i intuicyjne myślenie. Posiadasz niestereotypowe poglądy, tworzysz je w oparciu o fakty." & vbCrLf
        persona(9, 3) = persona(9, 3) & "naukowe i wyjątkowe doświadczenia. Nie jesteś podatny na poglądy innych, Twoje opinie dotyczące idei są" & vbCrLf
        ' This fragment starts with a space right after a vbCrLf, so the third display line of
        ' persona(9, 3) begins with that space before obiektywne.
        persona(9, 3) = persona(9, 3) & " obiektywne i niezależne. Masz skłonności do wyznawania rewolucyjnych poglądów."
        ' House-4 slot of row 9, the only two-fragment entry in that row, with one sentence per
        ' fragment and two display lines.
        persona(9, 4) = "Niezwykłe stosunki domowe i związki rodzinne. Bliskich przyjaciół uważasz za członków rodziny." & vbCrLf
        persona(9, 4) = persona(9, 4) & "Domagasz się w swym środowisku swobody."
        ' House-5 slot of row 9, with three fragments. Both breaks fall inside sentences, after
        ' sprawach and after formami.
        persona(9, 5) = "Szukasz podniet w przygodach i rozrywce, zazwyczaj nie uznajesz ogólnie przyjętych norm moralnych w sprawach" & vbCrLf
        persona(9, 5) = persona(9, 5) & "seksualnych. Dzieciom pozwalasz na wiele swobody. Uzdolnienia artystyczne lub zainteresowanie formami," & vbCrLf
        persona(9, 5) = persona(9, 5) & "sztukami związanymi z elektroniką."
        ' House-6 slot of row 9, with three fragments. The second break, after lub, falls inside a
        ' sentence.
        persona(9, 6) = "Niezwykłe i postępowe metody pracy i świadczenia usług. Stosunki z pracownikami są przyjacielskie i inspirujące." & vbCrLf
        persona(9, 6) = persona(9, 6) & "Mogą występować zainteresowania niekonwencjonalnymi metodami leczenia. Uzdolnienia matematyczne lub" & vbCrLf
        persona(9, 6) = persona(9, 6) & "przyrodoznawcze oraz szczególna pomysłowość w rozwiązywaniu praktycznych problemów."
        ' House-7 slot of row 9, with three fragments and three display lines.
        persona(9, 7) = "Silna potrzeba swobody w małżeństwie i partnerstwie. Utrzymujesz bliskie przyjaźnie lub zawierasz powierzchowne" & vbCrLf
        persona(9, 7) = persona(9, 7) & "i bezosobowe, a przy tym nietrwałe znajomości. Wykazujesz zdolności telepatyczne, wyczuwasz nastroje i" & vbCrLf
        ' As in persona(9, 3), this entry's last display line begins with a space, because the
        ' fragment after the vbCrLf starts with one.
        persona(9, 7) = persona(9, 7) & " odczucia innych."
        ' House-8 slot of row 9, with three fragments and three display lines.
        persona(9, 8) = "Jesteś dociekliwy w sprawach związanych z tajemnicami życia wykraczającymi poza zwykłe zjawiska fizyczne." & vbCrLf
        persona(9, 8) = persona(9, 8) & "Wyjątkowe zainteresowanie ezoteryką, telepatią, życiem po śmierci, naukami zajmującymi się czwartym wymiarem,." & vbCrLf
        persona(9, 8) = persona(9, 8) & "fizyką atomową. Głęboki wgląd w wewnętrzne zjawiska natury i wszechświata."
        ' House-9 slot of row 9. Each of its three fragments is one complete sentence, so each
        ' display line is one sentence.
        persona(9, 9) = "Jesteś wyznawcą postępowych idei w sprawach religii, filozofii, kształcenia na wyższym poziomie i wychowania." & vbCrLf
        persona(9, 9) = persona(9, 9) & "Fascynują Cię tajemnice zamierzchłej przeszłości, dalekie przestrzenie lub trudne do uzmysłowienia wizje." & vbCrLf
        persona(9, 9) = persona(9, 9) & "Potrzebujesz przeżyć co pewien czas jakąś przygodę, mogącą być źródłem inspiracji."
        ' House-10 slot of row 9. The first break follows a full stop and the second follows a
        ' comma inside a sentence.
        persona(9, 10) = "Politycznie jesteś liberałem lub radykałem, nie masz tendencji do konserwatyzmu. Masz silną wolę, jesteś ambitny." & vbCrLf
        persona(9, 10) = persona(9, 10) & "W działalności zawodowej pragniesz zabłysnąć dzięki jakiemuś wyjątkowemu osiągnięciu. Jesteś indywidualistą," & vbCrLf
        persona(9, 10) = persona(9, 10) & "możesz być niezdolny do spełniania rutynowych obowiązków, nie potrafisz współpracować z autorytetami."
        ' House-11 slot of row 9. Both breaks fall inside sentences, after prawdziwie and after
        ' postrzegania.
        persona(9, 11) = "Jesteś otwarty na świat, uznajesz tylko prawdę i fakty, nie dbasz o tradycję i uznanie. Prezentujesz prawdziwie" & vbCrLf
        persona(9, 11) = persona(9, 11) & "humanitarną postawę, czujesz się związany ze wszystkimi ludźmi. Posiadasz intuicyjne zdolności do postrzegania" & vbCrLf
        persona(9, 11) = persona(9, 11) & "uniwersalnych praw i pryncypiów. Interesujesz się naukami przyrodniczymi i ezoteryką."
        persona(9, 12) = "Poświęcasz się badaniu swej nieświadomości. Możesz interesować się jogą, medytacją lub innymi formami mistycznych" & vbCrLf
        persona(9, 12) = persona(9, 12) & "doświadczeń. Jesteś duchowym powiernikiem swych przyjaciół. Najchętniej pracujesz w zaciszu przy realizacji" & vbCrLf
        persona(9, 12) = persona(9, 12) & "humanitarnych lub naukowych."
        'NEPTUN
        persona(10, 1) = "Wrażliwe, intuicyjne uświadamianie sobie własnej osobowości i stanu otoczenia. Możliwe jest wystąpienie" & vbCrLf
        persona(10, 1) = persona(10, 1) & "wybitnych uzdolnień artystycznych i muzycznych, powiązanych z intuicyjną twórczą inspiracją." & vbCrLf
        ' This last fragment ends with a space after its full stop, so the stored persona(10, 1)
        ' ends in a space.
        persona(10, 1) = persona(10, 1) & "Z wyglądu możesz sprawiać wrażenie tajemniczego, a twój wzrok magnetyzuje innych. "
        ' Entries under the NEPTUN label use row 10. A two-digit index such as persona(10, 10)
        ' follows the same rule: row 10, house 10.
        persona(10, 2) = "Idealistyczne nastawienie do pieniędzy i dóbr materialnych. Jesteś ekstrawagancki, masz szeroki gest," & vbCrLf
        persona(10, 2) = persona(10, 2) & "jesteś zawsze gotowy do finansowego wspierania akcji humanitarnych, czy związanych z wyższymi celami "
        ' House-3 slot of row 10, with three fragments and three display lines.
        persona(10, 3) = "Myślenie szczególnie intuicyjne i otwarte na idee wyższego poziomu świadomości. Wysoce rozwinięta" & vbCrLf
        persona(10, 3) = persona(10, 3) & "umiejętność wizualizacji myśli. Masz zdolności telepatyczne. Chętnie dzielisz się wiedzą ze wszystkimi" & vbCrLf
        persona(10, 3) = persona(10, 3) & "i chętnie przekazujesz informacje. Możliwość wykorzystania intuicji w praktycznym życiu codziennym"
        ' House-4 slot of row 10. Both breaks fall inside sentences, after głęboko and after
        ' podejmujesz.
        persona(10, 4) = "Silne emocjonalne związki z rodziną i domem rodzinnym. Chętnie mieszkasz w pobliżu wody, jesteś głęboko" & vbCrLf
        persona(10, 4) = persona(10, 4) & "przywiązany do ziemi i przyrody. Pragniesz troszczyć się o wszystko i o wszystkich, chętnie podejmujesz" & vbCrLf
        persona(10, 4) = persona(10, 4) & "w domu osoby obce lub postronne. Pod koniec życia szukasz odosobnienia, albo wycofujesz się w ciszę medytacji."
        ' House-5 slot of row 10, with three fragments. The last is only three words, jednak
        ' predyspozycje aktorskie., plus a trailing space.
        persona(10, 5) = "Silne potrzeby miłości i uznania. Próbujesz zaspokoić te potrzeby poprzez nawiązywanie romantycznych" & vbCrLf
        persona(10, 5) = persona(10, 5) & "kontaktów i twórczą samorealizację. Jesteś uzdolniony muzycznie i artystycznie, przede wszystkim masz" & vbCrLf
        persona(10, 5) = persona(10, 5) & "jednak predyspozycje aktorskie. "
        ' House-6 slot of row 10, with two fragments. The second also ends with a space after its
        ' full stop.
        persona(10, 6) = "Główny akcent kładziesz na pracę umysłową. Masz trudności w wyciąganiu wniosków z przykrych doświadczeń" & vbCrLf
        persona(10, 6) = persona(10, 6) & "związanych z pracą i chorobami. "
        ' House-7 slot of row 10, with two fragments and two display lines.
        persona(10, 7) = "Małżeństwo bazujące na duchowym zrozumieniu, silna więź psychiczna. Podatność na nastroje i uczucia innych," & vbCrLf
        persona(10, 7) = persona(10, 7) & "i głębokie ich zrozumienie. Talent artystyczny i muzyczny, albo przynajmniej zrozumienie sztuki."
        ' House-8 slot of row 10, with two fragments of one sentence each.
        persona(10, 8) = "Skłonności medialne mogące manifestować się zainteresowaniem spirytyzmem." & vbCrLf
        persona(10, 8) = persona(10, 8) & "Zainteresowanie ezoteryką, możliwy dar jasnowidzenia."
        ' House-9 slot of row 10. The break falls after jogą, inside a list, so the second display
        ' line opens with medytacją.
        persona(10, 9) = "Natura wrażliwa i w wysokim stopniu podatna na wpływy. Zainteresowanie mistycyzmem religijnym, jogą," & vbCrLf
        persona(10, 9) = persona(10, 9) & "medytacją. Możliwy dar proroctwa. Intuicyjnie osiągniesz wartościową wiedzę."
        ' House-10 slot of row 10, with two fragments and two display lines.
        persona(10, 10) = "W sprawach zawodowych dużą rolę odgrywa intuicja, uczucia dominują nad rozsądkiem." & vbCrLf
        persona(10, 10) = persona(10, 10) & "Predyspozycje na psychologa, psychiatrę, astrologa lub jasnowidza"
        ' House-11 slot of row 10, with two fragments. The second ends with a space after its full
        ' stop.
        persona(10, 11) = "Niezwykłe, wyidealizowane, silne związki przyjacielskie i grupowe. Zainteresowanie organizacjami tajnymi" & vbCrLf
        persona(10, 11) = persona(10, 11) & "lub mistycznymi. Zrozumienie potrzeb ogólnoludzkich, wspaniałomyślność wobec swych przyjaciół. "
        ' House-12 slot of row 10. The hyphen between mistyczno and religijne is an ASCII hyphen
        ' with a space on each side, kept exactly as written.
        persona(10, 12) = "Intuicyjne wyczucie podświadomości i skłonności mistyczno - religijne. Chętnie przebywasz w osamotnieniu," & vbCrLf
        persona(10, 12) = persona(10, 12) & "aby medytować. Możesz wykazywać świadomość poprzednich inkarnacji, posiadasz też obszerną wiedzę duchową."
        'Pluton
        persona(11, 1) = "Siła woli i umiejętność głębokiej penetracji samego siebie. Jesteś zamknięty w sobie i niedostępny." & vbCrLf
        persona(11, 1) = persona(11, 1) & "Potrafisz swoje myśli i uczucia poddawać kontroli świadomości. Posiadasz zdolność i potrzebę regeneracji." & vbCrLf
        persona(11, 1) = persona(11, 1) & "Masz dużo inicjatywy."
        ' Entries under the Pluton label use row 11, which is the highest row index this sub
        ' writes. It sets the minimum first-dimension bound the array needs.
        persona(11, 2) = "Ambitne dążenie do pieniędzy i materialnego posiadania. Ambicje finansowe mogą dotyczyć zarządzaniem" & vbCrLf
        ' Second and last fragment of persona(11, 2). The break above cuts a sentence after
        ' zarządzaniem.
        persona(11, 2) = persona(11, 2) & "pieniędzmi innych osób."
        ' House-3 slot of row 11, with three fragments and three display lines.
        persona(11, 3) = "Bystry umysł umożliwiający poznanie podstawowych zasad bytu. Poglądy są precyzyjnie formułowane i głośno" & vbCrLf
        persona(11, 3) = persona(11, 3) & "manifestowane. Zazwyczaj nie zmieniasz przekonań. Dzięki swej pomysłowości pozyskujesz przyjaciół" & vbCrLf
        persona(11, 3) = persona(11, 3) & "i partnerów pomocnych przy doskonaleniu swych idei. Posiadasz bogate możliwości umysłowe i talent naukowy."
        ' House-4 slot of row 11. The second break, after zasobów ziemi, falls inside a sentence.
        persona(11, 4) = "Chęć dominacji w życiu domowym, zaś dzięki swej pomysłowości zabezpieczasz warunki domowe." & vbCrLf
        persona(11, 4) = persona(11, 4) & "Zainteresowanie naturą, ekologią, ochroną środowiska, geologią albo innymi metodami badania zasobów ziemi," & vbCrLf
        persona(11, 4) = persona(11, 4) & "często w formie różdżkarstwa."
        ' House-5 slot of row 11, with two fragments of one sentence each.
        persona(11, 5) = "Wszechstronna siła twórcza przejawiająca się w działalności artystycznej, możliwa inspiracja z nadświadomości." & vbCrLf
        persona(11, 5) = persona(11, 5) & "Intensywne stosunki miłosne."
        ' The only row-11 slot built by a single = with no & lines, so persona(11, 6) is one
        ' display line.
        persona(11, 6) = "Zdolności do ulepszania warunków i metod pracy. Możliwość ujawnienia się utajonych sił uzdrawiania."
        ' House-7 slot of row 11, with three fragments. Both breaks cut sentences, after strony
        ' and after do.
        persona(11, 7) = "Masz wyraźne poczucie sprawiedliwości, reagujesz gwałtownie na wszelkie niedociągnięcia i oszustwa ze strony" & vbCrLf
        persona(11, 7) = persona(11, 7) & "innych. Intuicyjne zrozumienie bliźnich i ich motywacji. Skłonność do dominacji nad słabszymi albo do" & vbCrLf
        persona(11, 7) = persona(11, 7) & "uległości wobec silniejszych."
        ' House-8 slot of row 11, with four fragments and four display lines.
        persona(11, 8) = "Zainteresowanie ezoteryką i wiedzą tajemną. Często wyznajesz skrajne poglądy. Życie traktujesz bardzo" & vbCrLf
        persona(11, 8) = persona(11, 8) & "poważnie, najczęściej zajmujesz się tylko istotnymi sprawami, nie zwracając zbytniej uwagi na sprawy" & vbCrLf
        persona(11, 8) = persona(11, 8) & "powszednie czy oczywiste. W sytuacjach kryzysowych zachowujesz zdolność do działania i wykazujesz pomysłowość." & vbCrLf
        persona(11, 8) = persona(11, 8) & "Chętnie działasz w sposób skryty."
        ' House-9 slot of row 11, with four fragments. The last display line holds only
        ' niesprawiedliwość społeczną.
        persona(11, 9) = "Zainteresowanie reformami systemów prawnych, wychowawczych, moralnych i filozoficznych oraz wyjątkowe" & vbCrLf
        persona(11, 9) = persona(11, 9) & "zrozumienie podstawowych praw społecznych. Posiadasz zdolność przewidywania niektórych aspektów rozwoju" & vbCrLf
        persona(11, 9) = persona(11, 9) & "ludzkości i cywilizacji. Wolę masz wspieraną zasadami moralnymi. Z trudem tolerujesz fałsz, obłudę i" & vbCrLf
        persona(11, 9) = persona(11, 9) & "niesprawiedliwość społeczną."
        ' House-10 slot of row 11, with two fragments. The break falls after decydentami, inside a
        ' sentence.
        persona(11, 10) = "Wysoce rozwinięta siła woli i zdecydowane dążenie do sukcesu. Jesteś zręczny w kontaktach z decydentami" & vbCrLf
        persona(11, 10) = persona(11, 10) & "i rozumiesz motywy ich działań. Czasem jesteś niezrozumiany przez otoczenie lub rozumiany źle."
        ' House-11 slot of row 11, with four fragments and four display lines. The last line is
        ' just zdolności intuicyjne.
        persona(11, 11) = "Skłonności reformatorskie, uzewnętrzniane w związkach przyjacielskich i w działalności grupowej." & vbCrLf
        persona(11, 11) = persona(11, 11) & "Decydujące znaczenie dla Ciebie mają twoje własne motywy postępowania. Przejawiasz skłonności do" & vbCrLf
        persona(11, 11) = persona(11, 11) & "uczestnictwa w tajnych organizacjach i do utrzymania przyjaźni w tajemnicy. Posiadasz wyjątkowe" & vbCrLf
        persona(11, 11) = persona(11, 11) & "zdolności intuicyjne."
        ' House-12 slot of row 11 is the last slot this sub writes. It has three fragments and
        ' three display lines.
        persona(11, 12) = "Zainteresowanie psychologią, mistycyzmem lub ezoteryką. Wykazujesz wiele zrozumienia dla bliźnich," & vbCrLf
        persona(11, 12) = persona(11, 12) & "śpieszysz z pomocą nieszczęśliwym. Jesteś w stanie medytować i zrozumieć tajemnice ezoteryczne." & vbCrLf
        ' Final fragment, after which the sub returns. Every slot it writes is set by this point,
        ' so a caller can read the table as soon as the call returns.
        persona(11, 12) = persona(11, 12) & "Jesteś wrażliwy telepatycznie na myśli, uczucia i motywy postępowania innych osób."
    End Sub
    
End Module
