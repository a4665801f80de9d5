' Builds the ordered list of horoscope records shown in frmDane.cboOsoby, and fills the pasmo
' table with fixed values. wczytSpisOsobSort reads every 270-byte record of the random-access file
' named by spistemat(0) and sorts record numbers into one bucket per supplementary label, plus one
' bucket for all other records. It joins the buckets in a fixed order into spisSort, then reads
' the records again in that order and adds one formatted combo line per record. It relies on
' shared module state: bazadat, BazaNum, LastRecord, CurrentRecord, objO, Osoby, osobyWczyt,
' bazaWczyt and forma. A BazaNum of zero means the file is not yet open, and after the file is
' opened here it is left open for reuse.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Proced

    ''' <summary>
    ''' Sorts the file's records into display order and fills the combo. Displayed item i-1 always
    ''' shows record spisSort(i), and its text ends with that record number in brackets.
    ''' </summary>
    Sub wczytSpisOsobSort()

        Dim tekst As String
        Dim forma1 As String 'zapamiętanie aktualnej formy
        forma1 = forma

        ' The data file is looked up in the "osoby" folder beside the executable, named after the
        ' first entry of spistemat.
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
        ' The record count is the file length divided by the fixed 270-byte record size. For
        ' example, a 2700-byte file gives 10 records.
        LastRecord = FileLen(bazadat) / 270

        ' Each bucket is sized to LastRecord so it could hold every record. Buckets are filled
        ' from index 1, so index 0 stays unused and recN ends as the bucket's count.
        Dim spis0(LastRecord) As Short, rec0 As Short 'pozostałe osoby
        Dim spis1(LastRecord) As Short, rec1 As Short 'Solariusz
        Dim spis2(LastRecord) As Short, rec2 As Short 'Lunariusz
        Dim spis3(LastRecord) As Short, rec3 As Short 'Planetariusz
        Dim spis4(LastRecord) As Short, rec4 As Short 'Progresje sekundarne
        Dim spis5(LastRecord) As Short, rec5 As Short 'Progresje tercyjne
        Dim spis7(LastRecord) As Short, rec7 As Short 'Persona
        Dim spis6(LastRecord) As Short, rec6 As Short 'Poczęcie
        Dim spis8(LastRecord) As Short, rec8 As Short 'Węzły księżycowe
        Dim spis14(LastRecord) As Short, rec14 As Short 'Horoskop efemerydalny
        Dim spis9(LastRecord) As Short, rec9 As Short 'Aspekt planetarny
        Dim spis10(LastRecord) As Short, rec10 As Short 'Ingres planetarny
        Dim spis11(LastRecord) As Short, rec11 As Short 'Faza Księżyca
        Dim spis12(LastRecord) As Short, rec12 As Short 'Zaćmienie Księżyca
        Dim spis13(LastRecord) As Short, rec13 As Short 'Zaćmienie Słońca
        Dim spis15(LastRecord) As Short, rec15 As Short 'Relacja

        'uporządkowany spis: posortowany os.z bazy mono alfabetycznie + wpisy suplementarne
        Dim spisSort(LastRecord) As Short 'posortowany spis os.+suplem. wg. systemu

        ' Running offset into spisSort. Each block starts at IndSort+1, and IndSort then grows by
        ' that block's count.
        Dim IndSort As Short 'indeks posortowanego spisu 

        ' Sorting is switched off so the combo keeps the category order built here instead of
        ' re-sorting the lines alphabetically.
        frmDane.cboOsoby.Sorted = False

        ' For an empty file the user is told, the combo shows a placeholder, and osobyWczyt is
        ' reset to 0 before leaving. The file is never opened in this case.
        If LastRecord = 0 Then
            Beep()
            MsgBox("Baza danych horoskopowych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie danych horoskopowych")
            frmDane.cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0)
            osobyWczyt = 0 'ważne
            Exit Sub
        End If

        'wczytuję pliki danych do tablic spis

        If BazaNum = 0 Then
            ' The file is opened only if no handle is held yet. The record length of 270 must
            ' match the divisor used for LastRecord.
            BazaNum = FreeFile()
            FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        End If

        ' Random-file record numbers start at 1.
        CurrentRecord = 1

        Do While CurrentRecord <= LastRecord

            ' Each record is read into objO and copied into Osoby, which all the tests below
            ' inspect.
            FileGet(BazaNum, objO, CurrentRecord)
            Osoby = objO

            'sortuję wpisy netto do tablic spis:
            If VB.Left(Strings.Trim(Osoby.imie), 9) = "Solariusz" Or VB.Left(Strings.Trim(Osoby.nazwisko), 9) = "Solariusz" Then
                ' Branches are tested top to bottom and the first match wins. Solariusz,
                ' Lunariusz, Planetariusz, both Progresje, Poczęcie, Persona and Relacja match a
                ' prefix of either trimmed name field. The other labels need the whole trimmed
                ' field to equal the label.
                rec1 = rec1 + 1
                spis1(rec1) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.imie), 9) = "Lunariusz" Or VB.Left(Strings.Trim(Osoby.nazwisko), 9) = "Lunariusz" Then
                rec2 = rec2 + 1
                spis2(rec2) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.imie), 12) = "Planetariusz" Or VB.Left(Strings.Trim(Osoby.nazwisko), 12) = "Planetariusz" Then
                rec3 = rec3 + 1
                spis3(rec3) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.imie), 13) = "Progresje sek" Or VB.Left(Strings.Trim(Osoby.nazwisko), 13) = "Progresje sek" Then
                rec4 = rec4 + 1
                spis4(rec4) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.imie), 13) = "Progresje ter" Or VB.Left(Strings.Trim(Osoby.nazwisko), 13) = "Progresje ter" Then
                rec5 = rec5 + 1
                spis5(rec5) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.imie), 8) = "Poczęcie" Or VB.Left(Strings.Trim(Osoby.nazwisko), 8) = "Poczęcie" Then
                rec6 = rec6 + 1
                spis6(rec6) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.imie), 7) = "Persona" Or VB.Left(Strings.Trim(Osoby.nazwisko), 7) = "Persona" Then
                rec7 = rec7 + 1
                spis7(rec7) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Węzły księżycowe" Or Strings.Trim(Osoby.imie) = "Węzły księżycowe" Then
                rec8 = rec8 + 1
                spis8(rec8) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Aspekt planetarny" Or Strings.Trim(Osoby.imie) = "Aspekt planetarny" Then
                rec9 = rec9 + 1
                spis9(rec9) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Ingres planetarny" Or Strings.Trim(Osoby.imie) = "Ingres planetarny" Then
                rec10 = rec10 + 1
                spis10(rec10) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Faza Księżyca" Or Strings.Trim(Osoby.imie) = "Faza Księżyca" Then
                rec11 = rec11 + 1
                spis11(rec11) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Zaćmienie Księżyca" Or Strings.Trim(Osoby.imie) = "Zaćmienie Księżyca" Then
                rec12 = rec12 + 1
                spis12(rec12) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Zaćmienie Słońca" Or Strings.Trim(Osoby.imie) = "Zaćmienie Słońca" Then
                rec13 = rec13 + 1
                spis13(rec13) = CurrentRecord

            ElseIf Strings.Trim(Osoby.nazwisko) = "Horoskop efemerydalny" Or Strings.Trim(Osoby.imie) = "Horoskop efemerydalny" Then
                rec14 = rec14 + 1
                spis14(rec14) = CurrentRecord

            ElseIf VB.Left(Strings.Trim(Osoby.nazwisko), 7) = "Relacja" Or VB.Left(Strings.Trim(Osoby.imie), 7) = "Relacja" Then
                rec15 = rec15 + 1
                spis15(rec15) = CurrentRecord

            Else

                ' Any record matching no label goes to spis0, which is placed last in the final
                ' order.
                rec0 = rec0 + 1
                spis0(rec0) = CurrentRecord

            End If

            CurrentRecord = CurrentRecord + 1
        Loop

        ' Blocks are appended in the alphabetical order of their labels, and each block keeps file
        ' order. For example, with rec9 = 2 and rec11 = 3, the aspects fill spisSort(1..2), the
        ' moon phases fill 3..5, and IndSort is 5 before the ephemeris block. Every record lands
        ' in exactly one bucket, so the counts sum to LastRecord and spisSort(1..LastRecord) is
        ' fully filled.
        IndSort = 0

        For items As Short = 1 To rec9 'ASPEKT PLANETARNY
            spisSort(IndSort + items) = spis9(items)
        Next

        IndSort = IndSort + rec9

        For items As Short = 1 To rec11 'FAZA KSIĘŻYCA
            spisSort(IndSort + items) = spis11(items)
        Next

        IndSort = IndSort + rec11

        For items As Short = 1 To rec14 'HOROSKOP EFEMERYDALNY
            spisSort(IndSort + items) = spis14(items)
        Next

        IndSort = IndSort + rec14

        For items As Short = 1 To rec10 'INGRES PLANETARNY
            spisSort(IndSort + items) = spis10(items)
        Next

        IndSort = IndSort + rec10

        For items As Short = 1 To rec2 'LUNARIUSZ
            spisSort(IndSort + items) = spis2(items)
        Next

        IndSort = IndSort + rec2

        For items As Short = 1 To rec7 'PERSONA
            spisSort(IndSort + items) = spis7(items)
        Next

        IndSort = IndSort + rec7

        For items As Short = 1 To rec3 'PLANETARIUSZ
            spisSort(IndSort + items) = spis3(items)
        Next

        IndSort = IndSort + rec3

        For items As Short = 1 To rec6 'POCZĘCIE
            spisSort(IndSort + items) = spis6(items)
        Next

        IndSort = IndSort + rec6

        For items As Short = 1 To rec4 'PROGRESJA SEKUNDARNA
            spisSort(IndSort + items) = spis4(items)
        Next

        IndSort = IndSort + rec4

        For items As Short = 1 To rec5 'PROGRESJA TERCYJNA
            spisSort(IndSort + items) = spis5(items)
        Next

        IndSort = IndSort + rec5

        For items As Short = 1 To rec15 'RELACJA
            spisSort(IndSort + items) = spis15(items)
        Next

        IndSort = IndSort + rec15

        For items As Short = 1 To rec1 'SOLARIUSZ
            spisSort(IndSort + items) = spis1(items)
        Next

        IndSort = IndSort + rec1

        For items As Short = 1 To rec8 'WĘZŁY KSIEZYCOWE
            spisSort(IndSort + items) = spis8(items)
        Next

        IndSort = IndSort + rec8

        For items As Short = 1 To rec12 'ZAĆMIENIE KSIĘŻYCA
            spisSort(IndSort + items) = spis12(items)
        Next

        IndSort = IndSort + rec12

        For items As Short = 1 To rec13 'ZAĆMIENIE SŁOŃCA
            spisSort(IndSort + items) = spis13(items)
        Next

        IndSort = IndSort + rec13

        ' The remaining records close the list, so the last write reaches spisSort(LastRecord).
        For items As Short = 1 To rec0 'POZOSTALE OSOBY NA KONIEC
            spisSort(IndSort + items) = spis0(items)
        Next

        'wypełnienie combobox-a listą alfabetyczną
        frmDane.cboOsoby.Text = "  wczytuję posortowany spis danych horoskopowych"
        ' The combo is repainted so the status text is visible while the slow loading loop runs.
        frmDane.cboOsoby.Refresh()

        CurrentRecord = 1

        Do While CurrentRecord <= LastRecord

            ' Records are now read in spisSort order, not file order.
            FileGet(BazaNum, objO, spisSort(CurrentRecord))
            Osoby = objO

            ' A field whose first character is code 0 was never written. Replacing it with spaces
            ' of the field's width makes the Trim calls below yield empty text instead of null
            ' characters.
            If Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = Space(25)
            If Asc(Osoby.imie) = 0 Then Osoby.imie = Space(25)
            If Asc(Osoby.dzienur) = 0 Then Osoby.dzienur = Space(2)
            If Asc(Osoby.miesiacur) = 0 Then Osoby.miesiacur = Space(2)
            If Asc(Osoby.rokur) = 0 Then Osoby.rokur = Space(5)
            If Asc(Osoby.godzinaur) = 0 Then Osoby.godzinaur = Space(2)
            If Asc(Osoby.minutyur) = 0 Then Osoby.minutyur = Space(2)
            If Asc(Osoby.sekundyur) = 0 Then Osoby.sekundyur = Space(2)
            If Asc(Osoby.miasto) = 0 Then Osoby.miasto = Space(24)
            If Asc(Osoby.panstwo) = 0 Then Osoby.panstwo = Space(24)

            If VB.Left(Strings.Trim(Osoby.imie), 9) = "Solariusz" Or VB.Left(Strings.Trim(Osoby.imie), 9) = "Lunariusz" Or VB.Left(Strings.Trim(Osoby.imie), 12) = "Planetariusz" Or
                  VB.Left(Strings.Trim(Osoby.imie), 9) = "Progresje" Or VB.Left(Strings.Trim(Osoby.imie), 7) = "Persona" Or VB.Left(Strings.Trim(Osoby.imie), 8) = "Poczęcie" Or
                  Strings.Trim(Osoby.imie) = "Horoskop efemerydalny" Or VB.Left(Strings.Trim(Osoby.imie), 5) = "Węzły" Or VB.Left(Strings.Trim(Osoby.imie), 7) = "Relacja" Then

                ' Supplementary entries are shown label first (imie before nazwisko). This test
                ' looks only at imie and does not list Aspekt, Ingres, Faza or Zaćmienie, so those
                ' entries take the surname-first format further down. Within this branch the
                ' country is dropped when it is Polska.
                If Strings.Trim(Osoby.panstwo) = "Polska" Then

                    If Strings.Trim(Osoby.imie) = "Horoskop efemerydalny" Then
                        ' The ephemeris horoscope line leaves out nazwisko and shows the label,
                        ' day.month.year hour:minute:second, city and record number.
                        tekst = Strings.Trim(Osoby.imie) & "  " & Strings.Trim(Osoby.dzienur) & "." & Strings.Trim(Osoby.miesiacur) & "." & Strings.Trim(Osoby.rokur) & " " & Strings.Trim(Osoby.godzinaur) & ":" & Strings.Trim(Osoby.minutyur) & ":" & Strings.Trim(Osoby.sekundyur) & "  " & Strings.Trim(Osoby.miasto) & "  [" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"
                    ElseIf VB.Left(Strings.Trim(Osoby.imie), 7) = "Kontakt" Then
                        tekst = Strings.Trim(Osoby.imie) & "  " & Strings.Trim(Osoby.nazwisko) & "  " & Strings.Trim(Osoby.miasto) & "  [" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"

                    Else
                        ' For example, imie "Solariusz", dzienur "5", miesiacur "3", godzinaur
                        ' "12", minutyur "0", sekundyur "0" and record 17 give a line like
                        ' "Solariusz  <nazwisko>  5.3.<year> 12:0:0  <city>  [17]". The fields are
                        ' trimmed, not zero-padded.
                        tekst = Strings.Trim(Osoby.imie) & "  " & Strings.Trim(Osoby.nazwisko) & "  " & Strings.Trim(Osoby.dzienur) & "." & Strings.Trim(Osoby.miesiacur) & "." & Strings.Trim(Osoby.rokur) & " " & Strings.Trim(Osoby.godzinaur) & ":" & Strings.Trim(Osoby.minutyur) & ":" & Strings.Trim(Osoby.sekundyur) & "  " & Strings.Trim(Osoby.miasto) & "  [" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"
                    End If

                ElseIf Strings.Trim(Osoby.imie) = "Horoskop efemerydalny" Then
                    ' Same ephemeris layout as above, with the country added before the record
                    ' number because it is not Polska.
                    tekst = Strings.Trim(Osoby.imie) & "  " & Strings.Trim(Osoby.dzienur) & "." & Strings.Trim(Osoby.miesiacur) & "." & Strings.Trim(Osoby.rokur) & " " & Strings.Trim(Osoby.godzinaur) & ":" & Strings.Trim(Osoby.minutyur) & ":" & Strings.Trim(Osoby.sekundyur) & "  " & Strings.Trim(Osoby.miasto) & "  " & Strings.Trim(Osoby.panstwo) & "  [" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"
                ElseIf VB.Left(Strings.Trim(Osoby.imie), 7) = "Kontakt" Then
                    tekst = Strings.Trim(Osoby.imie) & "  " & Strings.Trim(Osoby.nazwisko) & "  " & Strings.Trim(Osoby.miasto) & "  " & Strings.Trim(Osoby.panstwo) & "  [" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"

                Else
                    ' Non-Polish supplementary entry: the label-first layout with the country
                    ' appended before the bracketed record number.
                    tekst = Strings.Trim(Osoby.imie) & "  " & Strings.Trim(Osoby.nazwisko) & "  " & Strings.Trim(Osoby.dzienur) & "." & Strings.Trim(Osoby.miesiacur) & "." & Strings.Trim(Osoby.rokur) & " " & Strings.Trim(Osoby.godzinaur) & ":" & Strings.Trim(Osoby.minutyur) & ":" & Strings.Trim(Osoby.sekundyur) & "  " & Strings.Trim(Osoby.miasto) & "  " & Strings.Trim(Osoby.panstwo) & "  [" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"
                End If

            Else
                ' Ordinary records are shown surname first, then first name, date, time and city.
                ' The country is added only when it is not Polska.
                If Strings.Trim(Osoby.panstwo) = "Polska" Then
                    tekst = Strings.Trim(Osoby.nazwisko) & "  " & Strings.Trim(Osoby.imie) & "  " &
                          Strings.Trim(Osoby.dzienur) & "." & Strings.Trim(Osoby.miesiacur) & "." & Strings.Trim(Osoby.rokur) & " " &
                          Strings.Trim(Osoby.godzinaur) & ":" & Strings.Trim(Osoby.minutyur) & ":" & Strings.Trim(Osoby.sekundyur) & "  " &
                          Strings.Trim(Osoby.miasto) & "  " & "[" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"
                Else
                    tekst = Strings.Trim(Osoby.nazwisko) & "  " & Strings.Trim(Osoby.imie) & "  " &
                            Strings.Trim(Osoby.dzienur) & "." & Strings.Trim(Osoby.miesiacur) & "." & Strings.Trim(Osoby.rokur) & " " &
                            Strings.Trim(Osoby.godzinaur) & ":" & Strings.Trim(Osoby.minutyur) & ":" & Strings.Trim(Osoby.sekundyur) & "  " &
                            Strings.Trim(Osoby.miasto) & "  " & Strings.Trim(Osoby.panstwo) & "  " & "[" & Strings.Trim(spisSort(CurrentRecord).ToString) & "]"
                End If
            End If

            ' Line order in the combo matches spisSort order, so position and record number stay
            ' linked through the bracketed number.
            frmDane.cboOsoby.Items.Add(tekst)
            CurrentRecord = CurrentRecord + 1
        Loop
        ' Items(0) is the first line in the list. It is the first line added here only if the list
        ' was empty before this call.
        frmDane.cboOsoby.Text = frmDane.cboOsoby.Items(0)

        ' bazaWczyt(1) records which base, bazka, the list was built from, and osobyWczyt = 1
        ' marks the list as loaded, the counterpart of the 0 set on the empty-file path.
        bazaWczyt(1) = bazka 'przypisanie numeru wczytanej bazy danych rocznego spisu 
        osobyWczyt = 1
        ' forma is restored to the value saved at entry. The empty-file exit leaves before this
        ' line.
        forma = forma1 'przywrócenie formy

    End Sub

    ''' <summary>
    ''' Fills pasmo(1) to pasmo(28) with ascending values in equal steps of about 12.857. Entries 7,
    ''' 14, 21 and 28 land exactly on 90, 180, 270 and 360, and index 0 is not set here.
    ''' </summary>
    Sub WczytajPasma()

        pasmo(1) = 12.8572222
        pasmo(2) = 25.7144444
        pasmo(3) = 38.5716666
        pasmo(4) = 51.4288888
        pasmo(5) = 64.2861111
        pasmo(6) = 77.1433333
        pasmo(7) = 90
        pasmo(8) = 102.8572222
        pasmo(9) = 115.7144444
        pasmo(10) = 128.5716666
        pasmo(11) = 141.4288888
        pasmo(12) = 154.2861111
        pasmo(13) = 167.1433333
        pasmo(14) = 180
        pasmo(15) = 192.8572222
        pasmo(16) = 205.7144444
        pasmo(17) = 218.5716666
        pasmo(18) = 231.4288888
        pasmo(19) = 244.2861111
        pasmo(20) = 257.1433333
        pasmo(21) = 270
        pasmo(22) = 282.8572222
        pasmo(23) = 295.7144444
        pasmo(24) = 308.5716666
        pasmo(25) = 321.4288888
        pasmo(26) = 334.2861111
        pasmo(27) = 347.1433333
        pasmo(28) = 360
    End Sub

End Module
