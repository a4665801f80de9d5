''' <summary>
''' Holds the program's shared state as public module-level fields: fixed-width record layouts for
''' random-access files, one instance of each layout, and a large set of scalar and array variables
''' that any code in the project can read and change. Every string field inside the structures
''' carries VBFixedString, so FileGet, FilePut and Len treat each structure as a record whose length
''' is the sum of those widths. Each record instance, and the last element of each of the three code
''' arrays, is paired with a field typed ValueType that is initialized by boxing that value when the
''' module initializes. The box is a separate copy: data read into it must be cast back to the
''' structure and assigned to reach the typed instance, and changes to the instance must be boxed
''' again before being written. All of these fields are single shared copies, so the order in which
''' callers set and read them decides what each caller sees.
''' </summary>
Module Deklar
    ''' <summary>
    ''' Record of 1762 characters: 163 for the name and comment block (23+17+25+25+1+72), 79 for
    ''' date, place, coordinates, strefa and tetka, 342 each for planeta0-18 and wczoraj0-18 (19
    ''' fields of 18), 15 for retrogradacja, 13 for sysdom, 216 for dom0-11, 2 for uni and ved, 64
    ''' for the four 16-wide fields and 522 for the osoba block.
    ''' </summary>
    Public Structure BiezacyInfo
        <VBFixedString(23)> Public nieradix As String
        <VBFixedString(17)> Public dataplik As String
        <VBFixedString(25)> Public nazwisko As String
        <VBFixedString(25)> Public imie As String
        <VBFixedString(1)> Public plec As String
        <VBFixedString(72)> Public komentarz As String
        ''' <summary>
        ''' rok is 5 characters wide here, as in ProjektInfo and the Osoby layouts, but only 4 in
        ''' HorarneInfo and HorarneOldInfo, so a year copied into those must fit in 4 characters.
        ''' </summary>
        <VBFixedString(5)> Public rok As String
        <VBFixedString(2)> Public miesiac As String
        <VBFixedString(2)> Public dzien As String
        <VBFixedString(2)> Public godzina As String
        <VBFixedString(2)> Public minuty As String
        <VBFixedString(2)> Public sekundy As String
        <VBFixedString(24)> Public miasto As String
        <VBFixedString(24)> Public panstwo As String
        ''' <summary>
        ''' stopnieDlug is 3 characters wide and stopnieSzer only 2, so a three-digit value fits the
        ''' first and is cut or rejected by the second; each degree/minute pair is followed by a
        ''' one-character field.
        ''' </summary>
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(4)> Public tetka As String
        ''' <summary>
        ''' planeta0 through planeta18 are nineteen 18-character text fields; the wczoraj group
        ''' below has the same count and width, so index n in one group lines up with index n in the
        ''' other.
        ''' </summary>
        <VBFixedString(18)> Public planeta0 As String
        <VBFixedString(18)> Public planeta1 As String
        <VBFixedString(18)> Public planeta2 As String
        <VBFixedString(18)> Public planeta3 As String
        <VBFixedString(18)> Public planeta4 As String
        <VBFixedString(18)> Public planeta5 As String
        <VBFixedString(18)> Public planeta6 As String
        <VBFixedString(18)> Public planeta7 As String
        <VBFixedString(18)> Public planeta8 As String
        <VBFixedString(18)> Public planeta9 As String
        <VBFixedString(18)> Public planeta10 As String
        <VBFixedString(18)> Public planeta11 As String
        <VBFixedString(18)> Public planeta12 As String
        <VBFixedString(18)> Public planeta13 As String
        <VBFixedString(18)> Public planeta14 As String
        <VBFixedString(18)> Public planeta15 As String
        <VBFixedString(18)> Public planeta16 As String
        <VBFixedString(18)> Public planeta17 As String
        <VBFixedString(18)> Public planeta18 As String
        <VBFixedString(18)> Public wczoraj0 As String
        <VBFixedString(18)> Public wczoraj1 As String
        <VBFixedString(18)> Public wczoraj2 As String
        <VBFixedString(18)> Public wczoraj3 As String
        <VBFixedString(18)> Public wczoraj4 As String
        <VBFixedString(18)> Public wczoraj5 As String
        <VBFixedString(18)> Public wczoraj6 As String
        <VBFixedString(18)> Public wczoraj7 As String
        <VBFixedString(18)> Public wczoraj8 As String
        <VBFixedString(18)> Public wczoraj9 As String
        <VBFixedString(18)> Public wczoraj10 As String
        <VBFixedString(18)> Public wczoraj11 As String
        <VBFixedString(18)> Public wczoraj12 As String
        <VBFixedString(18)> Public wczoraj13 As String
        <VBFixedString(18)> Public wczoraj14 As String
        <VBFixedString(18)> Public wczoraj15 As String
        <VBFixedString(18)> Public wczoraj16 As String
        <VBFixedString(18)> Public wczoraj17 As String
        <VBFixedString(18)> Public wczoraj18 As String
        ''' <summary>
        ''' Only fifteen one-character fields, numbered 0 to 14, so planeta15 to planeta18 have no
        ''' retrogradacja field with the same number.
        ''' </summary>
        <VBFixedString(1)> Public retrogradacja0 As String
        <VBFixedString(1)> Public retrogradacja1 As String
        <VBFixedString(1)> Public retrogradacja2 As String
        <VBFixedString(1)> Public retrogradacja3 As String
        <VBFixedString(1)> Public retrogradacja4 As String
        <VBFixedString(1)> Public retrogradacja5 As String
        <VBFixedString(1)> Public retrogradacja6 As String
        <VBFixedString(1)> Public retrogradacja7 As String
        <VBFixedString(1)> Public retrogradacja8 As String
        <VBFixedString(1)> Public retrogradacja9 As String
        <VBFixedString(1)> Public retrogradacja10 As String
        <VBFixedString(1)> Public retrogradacja11 As String
        <VBFixedString(1)> Public retrogradacja12 As String
        <VBFixedString(1)> Public retrogradacja13 As String
        <VBFixedString(1)> Public retrogradacja14 As String
        ''' <summary>
        ''' sysdom is 13 characters wide here, but 1 wide in HorarneInfo, HorarneOldInfo and every
        ''' Osoby layout, so only the first character survives when the value is copied into those
        ''' records.
        ''' </summary>
        <VBFixedString(13)> Public sysdom As String
        ''' <summary>
        ''' Twelve 18-character fields numbered 0 to 11, unlike the dom1-dom6 fields of 6 characters
        ''' in the Projekt and Osoby layouts.
        ''' </summary>
        <VBFixedString(18)> Public dom0 As String
        <VBFixedString(18)> Public dom1 As String
        <VBFixedString(18)> Public dom2 As String
        <VBFixedString(18)> Public dom3 As String
        <VBFixedString(18)> Public dom4 As String
        <VBFixedString(18)> Public dom5 As String
        <VBFixedString(18)> Public dom6 As String
        <VBFixedString(18)> Public dom7 As String
        <VBFixedString(18)> Public dom8 As String
        <VBFixedString(18)> Public dom9 As String
        <VBFixedString(18)> Public dom10 As String
        <VBFixedString(18)> Public dom11 As String
        <VBFixedString(1)> Public uni As String
        <VBFixedString(1)> Public ved As String
        ''' <summary>
        ''' Four numeric values stored as text in 16 characters each; a number whose string form is
        ''' longer than 16 characters does not fit its field on disk.
        ''' </summary>
        <VBFixedString(16)> Public datajulianska As String
        <VBFixedString(16)> Public nachylenieEkl As String
        <VBFixedString(16)> Public datajulrad As String
        <VBFixedString(16)> Public czasgwiazdowyrad As String
        <VBFixedString(72)> Public osobaSpis As String
        ''' <summary>
        ''' Nine 50-character fields, three plain, three with the pam suffix and three in the B
        ''' group, 450 characters together.
        ''' </summary>
        <VBFixedString(50)> Public osobaA1 As String
        <VBFixedString(50)> Public osobaA2 As String
        <VBFixedString(50)> Public osobaA3 As String
        <VBFixedString(50)> Public osobaA1pam As String
        <VBFixedString(50)> Public osobaA2pam As String
        <VBFixedString(50)> Public osobaA3pam As String
        <VBFixedString(50)> Public osobaB1 As String
        <VBFixedString(50)> Public osobaB2 As String
        <VBFixedString(50)> Public osobaB3 As String
    End Structure
    ''' <summary>
    ''' The typed working copy of the 1762-character record; its string fields are Nothing until
    ''' assigned.
    ''' </summary>
    Public Biezacy As BiezacyInfo
    ''' <summary>
    ''' Boxed when the module initializes, while Biezacy still holds its default, so this box starts
    ''' with every string field Nothing; later assignments to Biezacy never reach it.
    ''' </summary>
    Public objB As [ValueType] = Biezacy
    Public astrowyraz As String

    ''' <summary>
    ''' Record of 179 characters: 14 for rok (4) plus five 2-wide time fields, 48 for miejscowosc
    ''' and panstwo, 6 and 5 for the two coordinate groups, 5 for strefa, 1 for sysdom and 100 for
    ''' pytanie.
    ''' </summary>
    Public Structure HorarneInfo
        <VBFixedString(4)> Public rok As String
        <VBFixedString(2)> Public miesiac As String
        <VBFixedString(2)> Public dzien As String
        <VBFixedString(2)> Public godzina As String
        <VBFixedString(2)> Public minuty As String
        <VBFixedString(2)> Public sekundy As String
        <VBFixedString(24)> Public miejscowosc As String
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugoscGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerokoscGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(1)> Public sysdom As String
        ''' <summary>
        ''' pytanie alone fills 100 of the 179 characters, the widest field in this layout.
        ''' </summary>
        <VBFixedString(100)> Public pytanie As String
    End Structure
    Public Horarne As HorarneInfo
    ''' <summary>
    ''' Separate boxed copy of Horarne, taken at module initialization; data read through it has to
    ''' be cast back to HorarneInfo before Horarne sees it.
    ''' </summary>
    Public objH As [ValueType] = Horarne

    ''' <summary>
    ''' Record of 178 characters: it has no sekundy field but adds a one-character uni after sysdom,
    ''' so it is one character shorter than HorarneInfo. Reading a file written in one layout
    ''' through the other shifts every record after the first by one character per record.
    ''' </summary>
    Public Structure HorarneOldInfo
        <VBFixedString(4)> Public rok As String
        <VBFixedString(2)> Public miesiac As String
        <VBFixedString(2)> Public dzien As String
        <VBFixedString(2)> Public godzina As String
        <VBFixedString(2)> Public minuty As String
        <VBFixedString(24)> Public miejscowosc As String
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugoscGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerokoscGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(1)> Public sysdom As String
        <VBFixedString(1)> Public uni As String
        <VBFixedString(100)> Public pytanie As String
    End Structure
    Public HorarneOld As HorarneOldInfo
    Public objHO As [ValueType] = HorarneOld

    ''' <summary>
    ''' A one-field record: each entry is a single 2-character string, so a file of these records is
    ''' read 2 characters at a time.
    ''' </summary>
    Public Structure ZakresTabInfo
        <VBFixedString(2)> Public zakresAspektu As String
    End Structure
    Public ZakresTab As ZakresTabInfo
    Public objZ As [ValueType] = ZakresTab

    ''' <summary>
    ''' Record of 180 characters: 32 for imienazwisko, 13 for the date and time fields, 24 for
    ''' miejscowosc, 72 for twelve 6-wide planeta fields, 36 for six 6-wide dom fields, then ir (1)
    ''' and ip (2).
    ''' </summary>
    Public Structure ProjektOldInfo
        <VBFixedString(32)> Public imienazwisko As String
        <VBFixedString(5)> Public rok As String
        <VBFixedString(2)> Public miesiac As String
        <VBFixedString(2)> Public dzien As String
        <VBFixedString(2)> Public godzina As String
        <VBFixedString(2)> Public minuty As String
        <VBFixedString(24)> Public miejscowosc As String
        <VBFixedString(6)> Public planeta1 As String
        <VBFixedString(6)> Public planeta2 As String
        <VBFixedString(6)> Public planeta3 As String
        <VBFixedString(6)> Public planeta4 As String
        <VBFixedString(6)> Public planeta5 As String
        <VBFixedString(6)> Public planeta6 As String
        <VBFixedString(6)> Public planeta7 As String
        <VBFixedString(6)> Public planeta8 As String
        <VBFixedString(6)> Public planeta9 As String
        <VBFixedString(6)> Public planeta10 As String
        <VBFixedString(6)> Public planeta11 As String
        <VBFixedString(6)> Public planeta12 As String
        <VBFixedString(6)> Public dom1 As String
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        ''' <summary>
        ''' These ir and ip are 1- and 2-character strings; the module-level ir and ip further down
        ''' are Byte fields, so an unqualified ir or ip refers to the Byte and these are reached
        ''' only through a record instance.
        ''' </summary>
        <VBFixedString(1)> Public ir As String
        <VBFixedString(2)> Public ip As String
    End Structure
    Public ProjektOld As ProjektOldInfo
    Public objProO As [ValueType] = ProjektOld

    ''' <summary>
    ''' Same layout as ProjektOldInfo with a 2-character sekundy inserted after minuty, making 182
    ''' characters; every field after minuty therefore starts 2 characters later than in the older
    ''' layout.
    ''' </summary>
    Public Structure ProjektInfo
        <VBFixedString(32)> Public imienazwisko As String
        <VBFixedString(5)> Public rok As String
        <VBFixedString(2)> Public miesiac As String
        <VBFixedString(2)> Public dzien As String
        <VBFixedString(2)> Public godzina As String
        <VBFixedString(2)> Public minuty As String
        <VBFixedString(2)> Public sekundy As String
        <VBFixedString(24)> Public miejscowosc As String
        <VBFixedString(6)> Public planeta1 As String
        <VBFixedString(6)> Public planeta2 As String
        <VBFixedString(6)> Public planeta3 As String
        <VBFixedString(6)> Public planeta4 As String
        <VBFixedString(6)> Public planeta5 As String
        <VBFixedString(6)> Public planeta6 As String
        <VBFixedString(6)> Public planeta7 As String
        <VBFixedString(6)> Public planeta8 As String
        <VBFixedString(6)> Public planeta9 As String
        <VBFixedString(6)> Public planeta10 As String
        <VBFixedString(6)> Public planeta11 As String
        <VBFixedString(6)> Public planeta12 As String
        <VBFixedString(6)> Public dom1 As String
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        <VBFixedString(1)> Public ir As String
        <VBFixedString(2)> Public ip As String
    End Structure
    Public Projekt As ProjektInfo
    Public objPro As [ValueType] = Projekt

    ''' <summary>
    ''' Record of 237 characters: 40 for the two names, 13 for date and time, 48 for place and
    ''' country, 11 for the coordinate groups, 5 for strefa, 1 for plec, 80 for twelve planeta
    ''' fields, 36 for six dom fields and 3 one-character flags.
    ''' </summary>
    Public Structure OsobyOldInfo
        <VBFixedString(20)> Public nazwisko As String
        <VBFixedString(20)> Public imie As String
        <VBFixedString(5)> Public rokur As String
        <VBFixedString(2)> Public miesiacur As String
        <VBFixedString(2)> Public dzienur As String
        <VBFixedString(2)> Public godzinaur As String
        <VBFixedString(2)> Public minutyur As String
        <VBFixedString(24)> Public miejscowosc As String
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugoscGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerokoscGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(1)> Public plec As String
        ''' <summary>
        ''' The twelve planeta fields are not all the same width: planeta1, planeta2, planeta11 and
        ''' planeta12 take 6 characters and planeta3 through planeta10 take 7, 80 in all.
        ''' </summary>
        <VBFixedString(6)> Public planeta1 As String
        <VBFixedString(6)> Public planeta2 As String
        <VBFixedString(7)> Public planeta3 As String
        <VBFixedString(7)> Public planeta4 As String
        <VBFixedString(7)> Public planeta5 As String
        <VBFixedString(7)> Public planeta6 As String
        <VBFixedString(7)> Public planeta7 As String
        <VBFixedString(7)> Public planeta8 As String
        <VBFixedString(7)> Public planeta9 As String
        <VBFixedString(7)> Public planeta10 As String
        <VBFixedString(6)> Public planeta11 As String
        <VBFixedString(6)> Public planeta12 As String
        <VBFixedString(6)> Public dom1 As String
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        <VBFixedString(1)> Public sysdom As String
        <VBFixedString(1)> Public koment As String
        <VBFixedString(1)> Public uni As String
    End Structure
    Public osobyOld As OsobyOldInfo
    Public objOld As [ValueType] = osobyOld

    ''' <summary>
    ''' Record of 267 characters. Compared with OsobyOldInfo the name fields widen to 24 and 25 and
    ''' the twelve numbered planeta fields become fifteen named fields (101 characters), so fields
    ''' do not map one to one between the two layouts.
    ''' </summary>
    Public Structure OsobyOld1Info
        <VBFixedString(24)> Public nazwisko As String
        <VBFixedString(25)> Public imie As String
        <VBFixedString(5)> Public rokur As String
        <VBFixedString(2)> Public miesiacur As String
        <VBFixedString(2)> Public dzienur As String
        <VBFixedString(2)> Public godzinaur As String
        <VBFixedString(2)> Public minutyur As String
        <VBFixedString(24)> Public miasto As String
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(1)> Public plec As String
        <VBFixedString(6)> Public slonce As String
        <VBFixedString(6)> Public ksiezyc As String
        <VBFixedString(7)> Public merkury As String
        <VBFixedString(7)> Public wenus As String
        <VBFixedString(7)> Public mars As String
        <VBFixedString(7)> Public ceres As String
        <VBFixedString(7)> Public jowisz As String
        <VBFixedString(7)> Public saturn As String
        <VBFixedString(7)> Public uran As String
        <VBFixedString(7)> Public neptun As String
        <VBFixedString(7)> Public pluton As String
        <VBFixedString(7)> Public eris As String
        <VBFixedString(6)> Public wezel As String
        <VBFixedString(6)> Public lilith As String
        <VBFixedString(7)> Public chiron As String
        <VBFixedString(6)> Public dom1 As String
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        <VBFixedString(1)> Public sysdom As String
        <VBFixedString(1)> Public koment As String
        <VBFixedString(1)> Public uni As String
    End Structure
    Public OsobyOld1 As OsobyOld1Info
    Public objO1 As [ValueType] = OsobyOld1

    ''' <summary>
    ''' OsobyOld1Info plus a 2-character sekundyur after minutyur, 269 characters; every field from
    ''' miasto on starts 2 characters later.
    ''' </summary>
    Public Structure OsobyOld2Info
        <VBFixedString(24)> Public nazwisko As String
        <VBFixedString(25)> Public imie As String
        <VBFixedString(5)> Public rokur As String
        <VBFixedString(2)> Public miesiacur As String
        <VBFixedString(2)> Public dzienur As String
        <VBFixedString(2)> Public godzinaur As String
        <VBFixedString(2)> Public minutyur As String
        <VBFixedString(2)> Public sekundyur As String
        <VBFixedString(24)> Public miasto As String
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(1)> Public plec As String
        <VBFixedString(6)> Public slonce As String
        <VBFixedString(6)> Public ksiezyc As String
        <VBFixedString(7)> Public merkury As String
        <VBFixedString(7)> Public wenus As String
        <VBFixedString(7)> Public mars As String
        <VBFixedString(7)> Public ceres As String
        <VBFixedString(7)> Public jowisz As String
        <VBFixedString(7)> Public saturn As String
        <VBFixedString(7)> Public uran As String
        <VBFixedString(7)> Public neptun As String
        <VBFixedString(7)> Public pluton As String
        <VBFixedString(7)> Public eris As String
        <VBFixedString(6)> Public wezel As String
        <VBFixedString(6)> Public lilith As String
        <VBFixedString(7)> Public chiron As String
        <VBFixedString(6)> Public dom1 As String
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        <VBFixedString(1)> Public sysdom As String
        <VBFixedString(1)> Public koment As String
        <VBFixedString(1)> Public uni As String
    End Structure
    Public OsobyOld2 As OsobyOld2Info
    Public objO2 As [ValueType] = OsobyOld2

    ''' <summary>
    ''' The current person layout, 270 characters: OsobyOld2Info with nazwisko widened from 24 to
    ''' 25, which moves every later field by one character.
    ''' </summary>
    Public Structure OsobyInfo
        <VBFixedString(25)> Public nazwisko As String
        <VBFixedString(25)> Public imie As String
        <VBFixedString(5)> Public rokur As String
        <VBFixedString(2)> Public miesiacur As String
        <VBFixedString(2)> Public dzienur As String
        <VBFixedString(2)> Public godzinaur As String
        <VBFixedString(2)> Public minutyur As String
        <VBFixedString(2)> Public sekundyur As String
        <VBFixedString(24)> Public miasto As String
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerGeog As String
        <VBFixedString(5)> Public strefa As String
        <VBFixedString(1)> Public plec As String
        <VBFixedString(6)> Public slonce As String
        <VBFixedString(6)> Public ksiezyc As String
        <VBFixedString(7)> Public merkury As String
        <VBFixedString(7)> Public wenus As String
        <VBFixedString(7)> Public mars As String
        <VBFixedString(7)> Public ceres As String
        ''' <summary>
        ''' Eleven of the fifteen planet-position fields are 7 characters wide; slonce, ksiezyc,
        ''' wezel and lilith are 6, so the block totals 101 characters.
        ''' </summary>
        <VBFixedString(7)> Public jowisz As String
        <VBFixedString(7)> Public saturn As String
        <VBFixedString(7)> Public uran As String
        <VBFixedString(7)> Public neptun As String
        <VBFixedString(7)> Public pluton As String
        <VBFixedString(7)> Public eris As String
        <VBFixedString(6)> Public wezel As String
        <VBFixedString(6)> Public lilith As String
        <VBFixedString(7)> Public chiron As String
        <VBFixedString(6)> Public dom1 As String
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        <VBFixedString(1)> Public sysdom As String
        <VBFixedString(1)> Public koment As String
        <VBFixedString(1)> Public uni As String
    End Structure
    Public Osoby As OsobyInfo
    ''' <summary>
    ''' Boxed copy of Osoby taken at module initialization; FileGet and FilePut overloads that take
    ''' ValueType work on this box, not on Osoby itself.
    ''' </summary>
    Public objO As [ValueType] = Osoby

    ''' <summary>
    ''' A second instance of the 270-character layout, so a record read into Osoby can be assigned
    ''' to Selekt and written back with the same record length.
    ''' </summary>
    Public Selekt As OsobyInfo
    Public objSel As [ValueType] = Selekt

    ''' <summary>
    ''' Record of 35 characters. Degree fields here are only 2 wide and there is no one-character
    ''' side field, unlike TownsInfo, so the two layouts cannot be read through each other.
    ''' </summary>
    Public Structure MiastaInfo
        <VBFixedString(24)> Public miasto As String
        <VBFixedString(2)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(3)> Public tablica As String
    End Structure
    Public Miasta As MiastaInfo
    Public objM As [ValueType] = Miasta

    ''' <summary>
    ''' Record of 64 characters: panstwo (24), miasto (25), 3-wide and 2-wide degree fields each
    ''' followed by minutes and a one-character side field, and a 4-character tablica.
    ''' </summary>
    Public Structure TownsInfo
        <VBFixedString(24)> Public panstwo As String
        <VBFixedString(25)> Public miasto As String
        <VBFixedString(3)> Public stopnieDlug As String
        <VBFixedString(2)> Public minutyDlug As String
        <VBFixedString(1)> Public dlugGeog As String
        <VBFixedString(2)> Public stopnieSzer As String
        <VBFixedString(2)> Public minutySzer As String
        <VBFixedString(1)> Public szerGeog As String
        <VBFixedString(4)> Public tablica As String
    End Structure
    Public Towns As TownsInfo
    Public objT As [ValueType] = Towns

    ''' <summary>
    ''' One 53-character string per record; the whole entry is kept as a single field and any
    ''' splitting is left to the code that reads it.
    ''' </summary>
    Public Structure StrefyInfo
        <VBFixedString(53)> Public strefa As String
    End Structure
    Public Strefy As StrefyInfo
    Public objS As [ValueType] = Strefy

    ''' <summary>
    ''' Record of 74 characters made of six numeric text fields 11 to 13 characters wide.
    ''' </summary>
    Public Structure PlanetkiInfo
        <VBFixedString(12)> Public ass As String
        <VBFixedString(11)> Public es As String
        <VBFixedString(12)> Public iis As String
        <VBFixedString(13)> Public omds As String
        <VBFixedString(13)> Public omms As String
        <VBFixedString(13)> Public ems As String
    End Structure
    Public Planetki As PlanetkiInfo
    Public objP As [ValueType] = Planetki

    ''' <summary>
    ''' A record holding one 2-byte Short, so a file read through this layout advances 2 bytes per
    ''' record.
    ''' </summary>
    Public Structure plik1
        Public kodWin As Short
    End Structure
    ''' <summary>
    ''' Upper bound 250 gives 251 elements, indices 0 to 250, 502 bytes of Short values in total.
    ''' </summary>
    Public plikWin(250) As plik1
    ''' <summary>
    ''' Boxes only element 250, the last one; the rest of plikWin has no boxed counterpart here.
    ''' </summary>
    Public plikW As [ValueType] = plikWin(250)

    Public Structure plikDos
        <VBFixedString(1)> Public kod As String
    End Structure
    ''' <summary>
    ''' 501 one-character records, indices 0 to 500.
    ''' </summary>
    Public plik(500) As plikDos
    Public plikD As [ValueType] = plik(500)

    Public Structure plikLong
        Public kodLong As Integer
    End Structure
    ''' <summary>
    ''' 126 Integer records, indices 0 to 125, 504 bytes in total.
    ''' </summary>
    Public plikLonger(125) As plikLong
    Public plikL As [ValueType] = plikLonger(125)

    Public pionek As Short
    Public skopion As Single
    Public lmin, lmax, bmin, bmax As Double
    Public łukPlus, łukMinus As Boolean
    Public kompil As String
    ''' <summary>
    ''' Byte fields hold 0 to 255; with integer overflow checks on, arithmetic that pushes one past
    ''' 255 or below 0 raises OverflowException instead of wrapping.
    ''' </summary>
    Public AktForm, amax, amaxDor, amaxOld As Byte
    Public ai, aj, ak, al As Short
    Public AktHeight, Aktwidth As Integer
    Public ascendent, Arc, aya, ayaA, ayaB, ayaC As Double
    Public ad, adres, ae, aktualnyPlik, almuten, aspektyD, aspektyM, astrokan, astromapa, astrotyp, aw, ayan As String
    Public Akcept, analizuj, animek, antx, arcProf, asma, aspefem, aspdom, astropoprawka As Boolean
    ''' <summary>
    ''' Color is a structure, so atrament and every other Color field here starts as Color.Empty
    ''' until assigned.
    ''' </summary>
    Public atrament As Color
    Public b1m, b2m, b1mA, b2mA, b1mB, b2mB, b1m3, b2m3, b1mpo, b2mpo, b1r, b2r, bar, barwnik, BazaNum, BazaANum, BazaBNum, bazka, BiezNum, bior, blokHarmon, byl As Byte
    Public b3, b4, BiezacyRecord, bioZod, bkod As Short
    Public bmtx, bmty, bmtz, bmtF As Integer
    Public beta, bm, bm1, bm2, bmA, bmB, bm3, bmpo, bmzest, bpl, br, bzet As Double
    Public bazadat, bd, be, bewu, bezdom, bezdom1, bezdom2, bezdom3, bezdomA, bezdomB, bezdomAhar, bezdomBhar, bezdomChar, bezdomh, bladMain, blokujMysze, bw, bwold, bwpam, bwzap As String
    Public blokklik, blokInterpret, blokpas, blokPamA, blokResize, blokspis, blokTab, bu As Boolean
    Public barwa As Color
    Public csol, ctr, cykl As Byte
    Public CurrentRecord, czas As Short
    Public ckod As Integer
    Public ck As Double
    Public CurrentFileName As String
    Public copy, cw, cww, cz, czd, czs, czsd As String
    Public centruj, cien, cmp As Boolean
    Public dd1, dd2, dd3, ddA, ddB, derel, division, dn, dni, dom, domyNum As Byte
    Public dpro As Short
    Public druknum, druknum1, druknum2, dyn, dashas As Byte
    Public dasp, dbior, d1bior, d2bior, dde, des, dlugTyt, domprof, dpam, dpo, dt, dzien As Short
    Public d, der, det, djul, dk, dp, dtab1, dtab2, dtd, dzest As Integer
    Public dee, delta, dksi, dokl, dpde0, dpde1, dpde2, dpde3, dpdk0, dpdk1, dpdk2, dpdk3, dte As Double
    Public daneBiezPam, daneImie, daneNazwisko, dataAstro, databiez, databiezPDF, datakoncowa, dataplik, datapocz, datarad, datawyraz, dataznak, dzienbiez, dzienbiezPDF, dg, dgA, dgB, dg3, dewu, dgpo, dtyg, DzienStref1, DzienStref2, dgr, dw, dzienTyg, datkajul, dtyg2 As String
    Public dekCer, dekEri, dyspinfo, dodajMiasto, drukuj, drukujPoziom As Boolean
    Public dane_kol As Color
    Public ekon, elekrok, etra, ezac As Byte
    Public easp, ebad, ele, elekt, elp, enp, epas, erek, erys, esol, ewka As Short
    Public elf, elk, elka, ell, en As Integer
    Public eA, eB, e3, ekl, ele1, ele2, epam, epocz, eps, erad, ereks, esb As Double
    Public ew As String
    Public epa, ezak, ezo As Boolean
    Public ff1, ff2, ffA, ffB, file_num As Byte
    ''' <summary>
    ''' File-number fields are Byte, so a number above 255 assigned to them raises OverflowException
    ''' when overflow checks are on.
    ''' </summary>
    Public FileNum As Byte
    Public FileNum1, FileNum2, FileNum3, figa, formTyp, formTypOld As Byte
    Public fbior, f1bior, f2bior, fpam, fpo, fpro, fs As Short
    Public f, fal, fk, fp, fw, fz, fzest As Integer
    Public fnhpos, fnhcsrlin, fontSize As Single
    Public fd As Double
    Public firma, fm, fontName, forma, foremka, formDruk As String
    Public formaOld As String
    Public figAscMC, figCer, figChi, figCzK, figEri, figWez, formEdyt, formFrm1 As Boolean
    Public framework As Boolean
    Public gg1, gg2, ggA, ggB, gFlag, godzpl, grubosc As Byte
    Public gs, gbior, g1bior, g2bior, g4, gfa, gpam, gpo, gpro As Short
    Public formularzykWczyt As Boolean
    Public g, g1, gk, gp, gw, gz, gzest As Integer
    Public g0, g2 As Double
    Public gw1, gw2, gw3, gw4, gw5, gw6, gw7 As String
    Public gasnij, grafik, Greenwich, gumuj As Boolean
    ''' <summary>
    ''' Starts as Nothing; any drawing through graph needs a Graphics object assigned first.
    ''' </summary>
    Public graph As Graphics
    Public HorNum, hex As Byte
    Public h, h1, h2, h3, har As Short
    Public hMax, hOld As Integer
    Public hid As Long
    Public ha1, ha2 As Single
    Public haslo, horoskop, hw As String
    Public helio, ha90, horoskopbiezacy As Boolean
    Public iDruk_num As Byte
    Public ip, ip1, ip2, ip3, ipA, ipB, ipoz, ir, ir1, ir2, ir3, irA, irB, iwt5, izm, iwed_num As Byte
    ''' <summary>
    ''' These loop and index variables are single module-wide copies: if a method running a loop
    ''' over i calls another method that also uses i, the inner method changes the outer loop's
    ''' counter.
    ''' </summary>
    Public i, iDruk12, ig, ij, ik, ik1, ik2, ik3, iksel, ileOpisow, ileSortowan, ipe As Short
    Public igraf, iko As Integer
    Public ikzak, iws As Single
    Public imie, imie3, imieA, imieB, imienazw, imienazw1, imienazw2, imienazw3, imienazwA, imienazwB, imienazwAhar, imienazwBhar, imienazwChar, imieproj As String
    Public ih As Boolean
    Public jakszybko, jałowy, jas, julDni As Byte
    Public j, jest, jk As Short
    Public jal, jał As Integer
    Public j1, j1bior, j2, j2bior, j3, j3bior, janek, jbior, jcpro, jcproA, jcproB, jcpro3, jd, jd0, jdA, jdB, jd3, jdastro, jdd, jde, jdhor, jdkonc, jdold, jdp, jdpam, jdrad, jdw, jdz, jepro, jp, jpocz, jpro, jur, jurold As Double
    Public jed, jeddyr, jedesc, jedpro, jedsfe, jedsol, jedtra, jedn, jedndyr, jednesc, jednpro, jednsfe, jednsol, jedntra As String
    Public jestastro, juld As Boolean
    Public karet, kjał, kol, kolform, kolor, kolorek, konty, konwert, kopia, kopiaAkt, korekta As Byte
    Public kpam As Short
    Public kszu, kw As Byte
    ''' <summary>
    ''' SByte, so kalpix holds -128 to 127, the only signed 8-bit field in the module.
    ''' </summary>
    Public kalpix As SByte
    Public k, k1, k2, k3, kj, krok, krokdyr, krokesc, krokpro, kroksfe, kroksol, kroktra As Short
    Public kaa1, kaa2, kondom As Single
    Public kolumna As Double
    Public kk, kk4, kk6, klucz, kluczPrym, kluczSekTer, kom, kom1, kom2, kome1, kome2, kome3, komentarz, kontharm, kop, krytyczny As String
    Public konwersjaSpisu, kolAsp, kolZyw, konwersO, konwersZ, kopiaOrient, kopiuj As Boolean
    Public kolorTla, kolorekTla As Color
    ''' <summary>
    ''' Brush, Pen and SolidBrush fields start as Nothing and must be assigned before use.
    ''' </summary>
    Public kolorPedzla As Brush
    Public l1m, l2m, l1m3, l1mA, l1mB, l1mpo, l1r, l2m3, l2mA, l2mB, l2mpo, l2r, l3, ld, leonzodiak, lf, lfazy, lfazyold, lin1, lin2, lin3, linasp, lip1, lip2, lip3, listmin, lszu, lupGodz, lupKopia As Byte
    Public l, l0, l1, l2, la, LastMiasta, LastRecord As Short
    Public LastTowns As Short
    Public lb, ldpam, li, lic, licz, liczmax, lin0, lip0, lj, ljał, lk, lk1, lk2, lk3, lk4, lo, lp, lpam, lpzac, ls, lt, lun, lu, lx, ly, lz, lzac As Short
    Public lambda, lc, lcastro, lckom, lcpam, lcpo, lcpro, lcproA, lcproB, lcpro3, lcrad, lcradA, lcradB, lcrad3, lczeg, lepro, lg, lh, lm, lmrad, lmastro, lm1, lm2, lmA, lmB, lm3, lmpo, lmzest, lr, lpl, lzet, lzet1 As Double
    Public linia, linia1, linia3, LupData, lupJal, lupZac, lw As String
    Public lekkie, liczSekundy, linieAspPla, lukprog, lupa, lupka, lupOrient As Boolean
    Public mm1, mm2, mm3, mmA, mmB, miastaNum, miastaWczyt As Byte
    Public m1bior, m2bior, mbior, mes, mpam, mpo, mpro As Short
    Public m, mjul, mk, mp, mtab1, mtab2, mtd, mzest As Integer
    Public mik, min As Single
    Public m0, m1, m2, m3, m4, m5, m9, medc, mi, mj, mx As Double
    Public matka, mdp, mdpc, mer, miejsc, miesiac, miesiaclen, MiesiacStref1, MiesiacStref2, mpol, mpolpo, mpor, mt, mtA, mtB, mt3, mtas, mtpo As String
    Public mapkol, meFo, mundowyraz As Boolean
    Public mazak As SolidBrush
    Public nrkol, nr As Byte
    Public n, nl, np, num1, num2, num3 As Short
    Public nk As Integer
    Public nes As Single
    Public n0, n1, n2, n3, n4, n5, n9, ni, nj, ny As Double
    Public naglowek, naglowekTranzyt, nagłówek, nazwaPliku, nazwis, nazwis3, nazwisA, nazwisB, nazwisAhar, nazwisBhar, nazwisChar, nazwimie, nazwimie3, nazwimieA, nazwimieB, nazwisko, nazwiskoproj, nd, ng, nieradix, nieradix3, nieradixA, nieradixB, nieradixc, num, nazwimiebior, nazwimie1bior, nazwimie2bior As String
    Public naszaStopka As Boolean
    Public niepogrubiaj As Boolean
    Public NieZmniejszajFrm1, nom, nowemiasto As Boolean
    Public okstref, osobyNum, osobyNum1, osobyWczyt, orb1, orb2 As Byte
    Public ObecnyRecord, olo, OstatniRecord As Short
    Public o0, o1, o2, o3, o4, orb, orbik, orbik1, orbik2, orbik3 As Single
    Public ok, Em, o1Old, omd, omdp, op, os, ow, owpam As Double
    Public odkryj, odkryjold As String
    Public ojciec, okresowe, orientacja, osoba0, osoba1, osoba2, osoba3, osoba1pro, osoba2pro, osoba3pro, osobaA1, osobaA2, osobaA3, osobaB1, osobaB2, osobaB3, osobaC1, osobaC2, osobaC3, osobaA1har, osobaA2har, osobaA3har, osobaB1har, osobaB2har, osobaB3har, osobaC1har, osobaC2har, osobaC3har, osobaA1pam, osobaA2pam, osobaA3pam, osoba1zest, osoba2zest, osoba3zest As String
    Public OOB, opisradix, opisporow, opisprog, opiskon, opissolar, opistran, opissabian, orby, orbuj, orient As Boolean
    Public pew, planetarna, plaProf As Byte
    Public pliknum As Byte
    Public pliknum1, projektNum, pw As Byte
    Public pisz, pisz1, pisznaglowek As Short
    Public pixX As Short
    Public pixY As Short
    Public prof As Short
    Public pkw, półorb As Single
    ''' <summary>
    ''' pi and pi2 are ordinary Double variables, not constants, so they read as 0 until some code
    ''' assigns them.
    ''' </summary>
    Public pax, pde, pde0, pdk, pdk0, pi, pi2, popczas, poziomLogo As Double
    Public partra, partraold, pasa, pasb, pg, pla, pla4, pla6, planetoidy, planetoidy5, planetoidyLeon, planetaChald, planetaProf, plec, planetyy, podtytuł, ptw, ptw3, ptwA, ptwB, ptwpo, ptwr As String
    Public pdf, pocz0, podwoj As Boolean
    Public pisak As Pen
    Public q As Double
    Public roboczyNum As Byte
    Public recnum, rw As Short
    Public r1, r2, rpl, rsol, rspl, rzet As Double
    Public razy, ret As String
    Public rektkol, rektzeg, retro As Boolean
    Public SelNum, skdA, skdB, skd1, skd2, skd3, sortmode, spb, spisnum, spisnum1, spisnum2, spistem, spisynum, spiszak, stylWed, sygnif, syt As Byte
    Public sbf, sek, skdbior, skd1bior, skd2bior, skdpam, skdpo, skdpro, spro As Short
    Public sekpo, serialNo, skd, skdp, skdk, skdzest, suma, sumaLong, suma2, suma3, suma9, suma10, suma16 As Integer
    Public sclX, sclY, skalaF, skalaOld, skalaX As Single
    Public skalaY As Single
    Public stref, st As Single
    Public sf, sk, skik, skok, sl, smax1, smax2, smax3, sp, spl, ssl, ssol, stb, stm, stn As Double
    Public s1bior, s2bior, sbior, sc, sc1, sc2, sc3, sciezka, sciezynka, scA, scastro, scB, sciezkaData, sck, scold, scdek, scpam, scpo, scpro, screl, scs, sct15, sczeg, sczest, sd, sd3, sdA, sdB, sdh, seksusA, seksusB, seksusC, sg, sg3, sgA, sgB, sgpo, sgr, spa, spa5, spis, spis0, spis1, spis2, spisbiez, spisDruk, spisRPT, sr, strefa1, strefa2, strefa3, strefa4, strefa5, strefazap, suma11, suma12, sumaString, sysd, sysk, skdm As String
    Public sortuj, sprawdz, stylXP As Boolean
    Public tabele, test, tlo, tlo_old, townsNum, townsWczyt, townWczyt, tpd, tranSpis, TraNum, tw As Byte
    Public typ As Byte
    Public trg1, trh1, tri, trilic, trilicz, trlp As Short
    Public TruepixX, TruepixY As Integer
    Public t0, tau, tau1, tau2, tau3, teZero, tm, tn As Double
    Public term1, term2, term3, term4, tetetka, tetka, tetkapo, tetkatra, tetkazap, tytuł As String
    Public tabelkaAsp, ter, terEgip, ToolTip, trans As Boolean
    Public uniw, unic, unicpo As Byte
    Public uid As Long
    Public ufp, ustawJul As Boolean
    ''' <summary>
    ''' Carriage return followed by line feed, two characters.
    ''' </summary>
    Public Const vbNewLine = ChrW(13) & ChrW(10)
    Public v, v1, vp, vpam, vx As Double
    Public vd As String
    Public ved, vedA, vedB, vedC As Boolean
    Public wd, wh, wp, wybForm, wyswietl As Byte
    Public wdp, wiersznum, władPam As Short
    Public wMax, wOld As Integer
    Public wybranyKol As Long
    Public wf As Single
    Public wiersz As Double
    Public WinVers, wers, wm, wybAsp, wybPla, wyraz, wyraz0, wyraz1, wyraz2, wyraz3, wyraz4, wyraz5, wyraz6, wyraz7, wyrazLong, wyrazAyan, wyrazOpa, wyrazOpt, wyrazS As String
    Public wkd, wkde, wloz, wpisAya, wydruk_mono, wyliczone, wyliczoneArabskie, wyrazBez, wysCer As Boolean
    Public wysChi As Boolean
    Public wysCzK, wysEri, wysPkt, wysPla As Boolean
    Public wysRad As Boolean
    Public wysTra, wysVtx, wytnij As Boolean
    Public wybraneTlo, wybranaPamiec, wybraneDane, wybraneMiasta, WybranyKolor, wybraneTlo_tekst, wybranaPamiec_tekst, wybraneDane_tekst, wybraneMiasta_tekst As Color
    Public xp As Short
    Public xps As Single
    Public x0, x1, x2, x3, x4, x5, x6, xasc, xad, xd, xrad, xsol As Double
    Public xg As String
    Public ybior, y1bior, y2bior, ypam, ypo, ypro, yrad, ys, yy1, yy2, yy3, yyA, yyB As Short
    Public y, yjul, yk, yp, ypocz, ysol, ytd, yzest As Integer
    Public y0, y1, y2, y3 As Double
    Public zm, zegNum, zestaw, zestile, zestpla, zestpla1, zestpla2 As Byte
    Public zcz As Short
    Public zecik, z1g As Integer
    Public z0, z1, z2, z3, z4, z5, ZD, zet, zet0 As Double
    Public zakresdat, zakup, zeg, zestring, zestwyraz, zmiana, znaczek, znakczas As String
    ''' <summary>
    ''' Declared without bounds, so znak is Nothing until ReDim sizes it; indexing it earlier raises
    ''' NullReferenceException.
    ''' </summary>
    Public znak() As String
    Public znakZodiaku, zod, zodtyp, zw, zzod, zzod4 As String
    Public zacmik, zakRad, zegasp, zmianaSpisow, zapisDOC, zapisPDF, zest2, zest3, zmianaRozmiaru, zmiroz, zsd, zz, klik As Boolean
    Public ilup, klup, jlup As Byte
    ''' <summary>
    ''' Explicit starting values equal to the type defaults: 0, 0 and False.
    ''' </summary>
    Public nrStrony As Integer = 0
    Public wierszPocz As Short = 0
    Public wydruk As Boolean = False
    ''' <summary>
    ''' Every array bound in this module is an upper bound, so pion(12) has 13 elements indexed 0 to
    ''' 12; the same holds for every declaration below.
    ''' </summary>
    Public pion(12), winda(12) As Byte
    Public poziom(12) As Short
    Public dyspoz(2) As Integer
    ''' <summary>
    ''' Two-dimensional: 3 rows by 13 columns, indices (0 to 2, 0 to 12).
    ''' </summary>
    Public h0(2, 12) As Integer
    Public ileplanet(12), najszer(12) As Integer
    Public lewyskraj(12), przesungraf(12), szero(12) As Single
    Public wspy(12, 12) As Double
    Public nadcykl(12) As String
    Public plant(12, 24) As String
    Public aspProg(9) As Boolean
    Public wyswietlMiniature(63) As Boolean
    ''' <summary>
    ''' av and the other arrays with a leading bound of 153 (ay, gr, t, tt, tu, u, uu, xv, xy, lde,
    ''' lpe, mdpa, mdpb, and gf's second dimension) all allow index 0 to 153 on that axis; av is 154
    ''' by 137, 21098 bytes.
    ''' </summary>
    Public av(153, 136), avkon(20, 20), avpam(27, 27) As Byte
    Public avrad(27, 27), avtra(27, 27) As Short
    Public ay(153, 136) As Byte
    Public a(210) As Short
    Public aph(12, 13) As Double
    Public arabZod(462), alfagp(3), azymut(20) As Double
    ''' <summary>
    ''' ara, arapkt and arab have indices 0 to 460 and arabPla has 461 rows of 7 columns, while
    ''' arabZod runs to 462, two indices further.
    ''' </summary>
    Public ara(460) As String
    Public arabPla(460, 6) As String
    Public arapkt(460) As String
    Public aspapl(12, 12) As String
    Public arab(460), aspektG(6) As Boolean
    Public bazaWczyt(5) As Byte
    Public b(210) As Short
    Public bep(12), bmka(1440) As Double
    ''' <summary>
    ''' Each Bitmap field starts as Nothing; bitmapka has 32 slots, 0 to 31, all Nothing until
    ''' filled.
    ''' </summary>
    Public bitmapa As Bitmap = Nothing
    Public bitmapka(31) As Bitmap
    Public bitmapa1 As Bitmap = Nothing
    Public bitmapa2 As Bitmap = Nothing
    Public bitmapa3 As Bitmap = Nothing
    Public bitmapa4 As Bitmap = Nothing
    Public bitmapa5 As Bitmap = Nothing
    Public bitmapa6 As Bitmap = Nothing
    Public cityWczyt(8) As Byte
    Public c(210) As Short
    ''' <summary>
    ''' The carta arrays have 66 slots (0 to 65); the karta arrays further down have the same
    ''' element types but 266 slots (0 to 265).
    ''' </summary>
    Public cartaL(65), cartaW(65), cartaT(65), cartaH(65) As Integer
    Public cartaF(65) As Single
    ''' <summary>
    ''' city, cityp, citysd, citymd, citydg, cityss, cityms, citysg and citytb all run 0 to 10000,
    ''' so one index addresses the same position in each of the nine arrays.
    ''' </summary>
    Public city(10000), cityp(10000) As String
    Public citysd(10000), citymd(10000) As Byte
    Public citydg(10000) As String
    Public cityss(10000), cityms(10000) As Byte
    Public citysg(10000), citytb(10000) As String
    Public chkFigura_fig(23), chkPlaneta_fig(18) As Boolean
    Public dwed(9) As Byte
    Public done(12, 19), ds(6, 12) As Byte
    Public da(20) As Short
    Public d1(4) As Integer
    Public data1(1000), data2(1000), data3(1000), deltagp(3), dekpla(7) As Double
    Public e1(4), elfa(14) As Integer
    Public ela(12136), elaprim(135), elb(12136), elbprim(135), elc(12136), elcprim(256), elceprim(256), eld(12136), eldprim(256), eldeprim(256), elek(12136), elep(12136), elfb(14) As Double
    Public eleasp(2136), elepla(2136), elle(9) As String
    Public fi(18), fig(18) As Byte
    Public f1(4) As Integer
    Public figpla(1000), figtra(1000), figrad(1000) As String
    Public fontStyl As FontStyle = FontStyle.Regular
    Public gr(153, 136), grpam(20, 20) As Byte
    Public gf(3, 153) As Short
    ''' <summary>
    ''' Nearly every star-related array here (gwiazDek, gwiazRek, gwiazZod, gw0, gwAP, gwLupa,
    ''' gwiazda, linieGwiazd, pa, opisGwiazd, opisPlanet, elaprim, elbprim and pre's second
    ''' dimension) runs 0 to 135, 136 entries.
    ''' </summary>
    Public gwiazDek(135), gwiazRek(135), gwiazZod(135) As Double
    Public gw0(135) As String
    Public gwAP(135, 6) As String
    Public gwLupa(135) As String
    Public gwiazda(135) As Boolean
    Public ha(100), hprzed(6), hpo(6) As Byte
    Public heks(7, 7) As Byte
    Public Hor(12, 12) As Single
    Public horasb1(12, 12), horasb2(12, 12) As Double
    Public horasb(12, 12) As String
    Public iColor(24), ilebp(12), ilepla(12), ilepo(12) As Byte
    Public iw(5) As Byte
    Public iDruk(36) As Short
    Public ias(18) As Integer
    Public ja(27), jy(60) As Short
    ''' <summary>
    ''' kopiaTyp, kopiaHor, kopiaTab and sciezkaHor run 0 to 64 (65 slots), while kopiaDruk and
    ''' wyswietlMiniature run 0 to 63 (64 slots).
    ''' </summary>
    Public ka(27), kaA(27), kaB(27), kapa(6), kapam(27), kka1(27), kka2(27), kka3(27), kopiaTyp(64) As Byte
    Public kartaL(265), kartaW(265), kartaT(265), kartaH(265) As Integer
    Public kartaF(265) As Single
    Public katgodz(12) As Double
    Public kopiaHor(64) As String
    Public kopiaTab(64, 1) As String
    Public kopiaDruk(63) As Boolean
    Public ltra(1000), leonaLinie(360), linieGwiazd(135) As Byte
    Public lde(153, 100) As Short
    Public leon(3) As Short
    Public lpe(153, 51) As Short
    Public lmka(1440) As Double
    Public LeonaStopnie(360) As String
    Public mdpb(153, 2) As Short
    Public mdpa(153), mv(4) As Double
    ''' <summary>
    ''' miasto, miastosd, miastomd, miastoss, miastoms and miastotb all run 0 to 3000, 3001 slots
    ''' sharing one index.
    ''' </summary>
    Public miasto(3000) As String
    Public miastosd(3000), miastomd(3000), miastoss(3000), miastoms(3000) As Byte
    Public miastotb(3000) As String
    Public opis1(256), opis2(256), opis3(256), opis4(256), opis5(256) As Short
    Public odwrót(10) As String
    Public opisGwiazd(135, 5), opisPlanet(135, 20) As String
    ''' <summary>
    ''' Three dimensions of 9, 10 and 37 give 3330 bytes.
    ''' </summary>
    Public pl(8, 9, 36) As Byte
    Public po(4) As Byte
    Public petleplanet(9, 3, 5) As Short
    Public p(10), pa(135), padyr(17), parab(38), pasmo(28), pazac(60), pb(18) As Double
    Public pre(3, 135) As Double
    Public panTabela(5, 6), persona(11, 12) As String
    Public plan(21) As String
    Public pewu(27), pewuEfem(27), pewupam(27), pewuRad(27), pewuG(18), planetaMid(17) As Boolean
    Public qa(20), R(17), rek(20), rekA(20), rekta(7), rekpam(20), rpla(17), Rz(17) As Double
    Public sab(6) As Short
    ''' <summary>
    ''' The 27-bound Double arrays have 28 slots each; sAmund and skon stop at 20, sef at 18 and
    ''' swed at 9.
    ''' </summary>
    Public s(27), s1(27), s2(27), s3(27), sA(27), sAhar(27), sAmund(20), sB(27), sBhar(27), sChar(27), shar(27), sef(18), skon(20), spam(27), swed(9) As Double
    Public sabian(360, 2) As String
    Public sciezkaHor(64), spistemat(255), spiszakres(255) As String
    Public tabAsp(38, 20) As Short
    Public tabDek(4, 3), TABKRODZ(31, 18), tabKul(31, 2), tabZna(31, 4) As Byte
    Public tetkaPol(146, 2) As Short
    Public tabksie1(180), tabksie2(180), tabksie3(180), tabksie4(180), tabksie5(180), tabplut1(180), tabplut2(180), tabplut3(180), tabplut4(180), tabplut5(180) As Integer
    Public tabzakAsp(18, 18, 18) As Single
    ''' <summary>
    ''' t and tt are each 154 by 770 Doubles, 118580 elements or about 0.95 MB apiece, allocated
    ''' when the module initializes, together with tabplan1-3 (10 by 633) and tu (154 by 137).
    ''' </summary>
    Public t(153, 769), tabplan1(9, 632), tabplan2(9, 632), tabplan3(9, 632), tu(153, 136), tt(153, 769) As Double
    Public TABKDATA(31, 12), TABKDRUK(31, 12) As String
    Public trasp(18) As String
    Public tabSadD(31) As Boolean
    ''' <summary>
    ''' Two square 154 by 154 Double arrays, 23716 elements each.
    ''' </summary>
    Public u(153, 153), uu(153, 153) As Double
    Public Ver(12, 24) As Short
    Public va(20), vaA(20), vader(12), vapam(20) As Double
    Public wed(9), wla(12) As Byte
    Public wew(12) As Short
    Public w(27), w1(27), w2(27), w3(27), wA(27), wB(27), wpa(6), wpam(27) As Double
    Public wspx(12, 12) As Double
    Public wysokosc(12) As Double
    Public wyrazPla(1000), wyrazRad(1000), wyrazTra(1000), wyrazZest(5) As String
    Public WybranaPlaneta(3, 20) As Boolean
    Public x(12), xA(12), xAhar(12), xB(12), xBhar(12), xChar(12), xkon(12) As Double
    Public xv(153, 25) As Double
    Public xx1(12), xx2(12), xx3(12) As Double
    Public xy(153, 14) As Double
    Public ygrekA(20), ygrek(22), ygrekpam(20) As Double
    ''' <summary>
    ''' Four dimensions of 6, 28, 28 and 19 give 89376 bytes.
    ''' </summary>
    Public zasp(5, 27, 27, 18) As Byte
    Public zest(5) As Byte
    Public z(18) As Double
    Public zac(5, 80) As Double
    ''' <summary>
    ''' zacStr's 81 slots match the second dimension of zac(5, 80), so index k in zacStr pairs with
    ''' column k of zac.
    ''' </summary>
    Public zacStr(80) As String
    ' The magnifier's table rows: up to 20 x 20 pairs of a two-chart wheel.
    Public tabpl1(400), tabpl2(400), tabas(400) As Byte
End Module
