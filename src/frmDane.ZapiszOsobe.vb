' Saves the chart data typed on the form as a 270-byte record in the open list file, and mirrors
' it in zbiorczy.dat. The click handler first rejects bad input: chart types not allowed in
' topical lists (when spb is 1), empty place fields, a wrong list choice, an unset chart type, the
' Demo list and any country other than Polska. It then scans every record of the list for an exact
' duplicate, or for a record with the same names and place but another date. It builds the record
' from the form and from the positions that wyliczpozy leaves in plan. It writes that record
' either over the matched one (date correction) or after the last one, then refreshes cboOsoby and
' updates zbiorczy.dat the same way. Steps share state through form-level variables such as Osoby,
' BazaNum, CurrentRecord, y, m, d, g, f and skd, so their order matters.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs all checks, the duplicate scan, the record build and both file writes. Any run-time
    ''' error jumps to ObslugaBledu, which calls błąd and leaves the handler without resetting the
    ''' cursor.
    ''' </summary>
    Private Sub cmdZapiszOsobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapiszOsobe.Click
        ' Hold the old date, hour and minute of the record chosen for date correction. The
        ' zbiorczy.dat search uses them to find the old copy of that entry.
        Dim czgodz, czgminuty As Integer
        Dim czrok, czmiesiac, czdzien As Integer
        Dim wynikKom As MsgBoxResult
        ' Works as a flag. It is set to "data" when a record with the same names and place but
        ' another date or time exists. It is cleared to Nothing once the matching entry in
        ' zbiorczy.dat has been overwritten.
        Dim wyraz2 As String
        ' Kept at 0 whenever no comment file is open, and set back to 0 right after the comment
        ' file is closed.
        Dim plikKom As Byte = 0

        On Error GoTo ObslugaBledu
        ' Applies only when spb is 1. A chart passes if nieradixc is "Radix" or daneImie matches
        ' one of the listed names or prefixes. Any other chart type is refused here.
        If Not (VB.Trim(daneImie) = "Poczęcie" Or nieradixc = "Radix" Or VB.Trim(daneImie) = "Ingres planetarny" Or VB.Trim(daneImie) = "Aspekt planetarny" Or VB.Left(daneImie, 9) = "Solariusz" Or VB.Left(daneImie, 9) = "Lunariusz" Or VB.Left(daneImie, 12) = "Planetariusz" Or VB.Left(daneImie, 9) = "Zaćmienie" Or VB.Left(daneImie, 4) = "Faza" Or VB.Left(daneImie, 20) = "Progresje sekundarne" Or VB.Left(daneImie, 19) = "Progresje tercjarne" Or VB.Left(daneImie, 7) = "Persona" Or VB.Left(daneImie, 7) = "Poczęcie" Or VB.Trim(daneImie) = "Horoskop efemerydalny" Or VB.Trim(daneImie) = "Węzły księżycowe" Or VB.Trim(daneImie) = "Relacja") And spb = 1 Then
            MsgBox("Do spisów tematycznych można wprowadzać horoskopy radix, poczęciowe, węzłów księzycowych, planetariuszy, progresji sekundarnych i tercjarnycyh, faz, zaćmień, aspektów i ingresów planetarnych oraz horoskopów efemerydalnych." & vbCrLf & "Horoskopy kontaktowe mogą być jedynie odtwarzane", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
            Exit Sub
        ElseIf txtMiasto.Text = "" Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Or txtStrefa.Text = "" And nieradixc <> "Kontakt" And VB.Left(txtImie.Text, 7) <> "Kontakt" Then
            MsgBox("Uzupełnij wprowadzane dane horoskopowe", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
            Exit Sub
        ElseIf horoskopbiezacy And spb = 0 Then
            MsgBox("Jeżeli wybrałeś Odtworzenie horoskopu ze spisu bieżacego, musisz wybrać go ze spisu bieżącego, a nie tematycznego", MsgBoxStyle.Exclamation, "Wybór horoskopu ze spisu")
            Exit Sub
        ElseIf nieradixc = Nothing Then
            MsgBox("Brak określenia zapisywanego typu horoskopu", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
            Exit Sub
        ElseIf spistemat(0) = "Demo" Or cboSpisy.Text = "Demo" Then
            MsgBox("Do spisu Demo nie można dopisać żadnej osoby", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
            Exit Sub
        Else
            ' mpol "p" marks a Polish place. The list-entry formats below use it to leave out the
            ' country.
            ptw = VB.Trim(txtPanstwo.Text)
            If ptw = "Polska" Then
                mpol = "p"
            Else
                MsgBox("Wersja Demo ograniczona jest do miejscowości polskich", MsgBoxStyle.Information, "Formularz danych horoskopowych")
                Exit Sub
            End If
            ' These shared variables feed the duplicate comparisons, the two-character field
            ' slices taken from ng and the chart routines called later.
            y = Data.Value.Year : m = Data.Value.Month : d = Data.Value.Day
            g = Czas.Value.Hour : f = Czas.Value.Minute
            ' With liczSekundy off, seconds are stored as 0, and the duplicate scan also compares
            ' stored seconds against 0.
            If liczSekundy Then
                skd = Czas.Value.Second
            Else
                skd = 0
            End If
            ' The record count comes from file length divided by the 270-byte record size. For
            ' example, 2700 bytes gives records 1 to 10, and the new record goes to 11.
            LastRecord = CShort(FileLen(Application.StartupPath & "\osoby\" & spistemat(0) & ".dat") / 270)
            ' The record current before the search. A date correction replaces it with the record
            ' that matched.
            ObecnyRecord = CurrentRecord

            ' Every record is read. Only an exact duplicate ends the scan early. If several
            ' records qualify for date correction, the last one read is kept.
            For UserDefLoopCounter1 As Short = 1 To LastRecord
                ' Each record is read into objO and then copied into Osoby. After the loop, Osoby
                ' still holds the last record read until its fields are overwritten below.
                FileGet(BazaNum, objO, UserDefLoopCounter1)
                Osoby = objO
                ' Exact duplicate: names, full date and time with seconds, place, coordinates,
                ' hemisphere letters and time zone must all match. Coordinates are compared with
                ' the numeric Value of the controls.
                If VB.Trim(Osoby.nazwisko) = VB.Trim(txtNazwisko.Text) And _
                VB.Trim(Osoby.imie) = VB.Trim(txtImie.Text) And _
                Val(Osoby.rokur) = y And _
                Val(Osoby.miesiacur) = m And _
                Val(Osoby.dzienur) = d And _
                Val(Osoby.godzinaur) = g And _
                Val(Osoby.minutyur) = f And _
                Val(Osoby.sekundyur) = skd And _
                VB.Trim(Osoby.miasto) = VB.Trim(txtMiasto.Text) And _
                VB.Trim(Osoby.panstwo) = VB.Trim(txtPanstwo.Text) And _
                Val(Osoby.stopnieDlug) = txtDlugStopien.Value And _
                Val(Osoby.minutyDlug) = txtDlugMinuty.Value And _
                Osoby.dlugGeog = txtWE.Text And _
                Val(Osoby.stopnieSzer) = txtSzerStopien.Value And _
                Val(Osoby.minutySzer) = txtSzerMinuty.Value And _
                Osoby.szerGeog = txtNS.Text And _
                Val(Osoby.strefa) = Val(txtStrefa.Text) _
                Then
                    MsgBox("Dane horoskopowe " & VB.Trim(txtImie.Text) & " " & VB.Trim(txtNazwisko.Text) & " znajdują się już w pliku " & spistemat(0) & ".dat", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub

                ElseIf (VB.Left(VB.Trim(txtImie.Text), 9) = "Zaćmienie" Or VB.Left(VB.Trim(txtImie.Text), 4) = "Faza" Or VB.Left(VB.Trim(txtImie.Text), 6) = "Ingres" Or VB.Left(VB.Trim(txtImie.Text), 6) = "Aspekt" Or VB.Trim(txtImie.Text) = "Horoskop efemerydalny") And VB.Trim(Osoby.imie) = VB.Trim(txtNazwisko.Text) And _
                VB.Trim(Osoby.nazwisko) = VB.Trim(txtImie.Text) And _
                Val(Osoby.rokur) = y And _
                Val(Osoby.miesiacur) = m And
                Val(Osoby.dzienur) = d And
                Val(Osoby.godzinaur) = g And
                Val(Osoby.minutyur) = f And
                Val(Osoby.sekundyur) = skd And
                VB.Trim(Osoby.miasto) = VB.Trim(txtMiasto.Text) And
                VB.Trim(Osoby.panstwo) = VB.Trim(txtPanstwo.Text) And
                Val(Osoby.stopnieDlug) = txtDlugStopien.Value And
                Val(Osoby.minutyDlug) = txtDlugMinuty.Value And
                Osoby.dlugGeog = txtWE.Text And
                Val(Osoby.stopnieSzer) = txtSzerStopien.Value And
                Val(Osoby.minutySzer) = txtSzerMinuty.Value And
                Osoby.szerGeog = txtNS.Text And
                Val(Osoby.strefa) = Val(txtStrefa.Text) Then
                    ' Event charts (eclipse, phase, ingress, aspect, ephemeris) can be stored with
                    ' the two name fields swapped. So the branch above compares the form's first
                    ' name with the stored surname and vice versa, with the same date, place and
                    ' zone tests.
                    MsgBox("Dane horoskopowe " & VB.Trim(txtImie.Text) & " " & VB.Trim(txtNazwisko.Text) & " znajdują się już w pliku " & spistemat(0) & ".dat", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
                    Exit Sub


                ElseIf VB.Trim(Osoby.nazwisko) = VB.Trim(txtNazwisko.Text) And _
                VB.Trim(Osoby.imie) = VB.Trim(txtImie.Text) And _
                VB.Trim(Osoby.miasto) = VB.Trim(txtMiasto.Text) And _
                VB.Trim(Osoby.panstwo) = VB.Trim(txtPanstwo.Text) And _
                Val(Osoby.stopnieDlug) = txtDlugStopien.Value And _
                Val(Osoby.minutyDlug) = txtDlugMinuty.Value And _
                Osoby.dlugGeog = txtWE.Text And _
                Val(Osoby.stopnieSzer) = txtSzerStopien.Value And _
                Val(Osoby.minutySzer) = txtSzerMinuty.Value And _
                Osoby.szerGeog = txtNS.Text Then
                    ' Same names and place, but the date or time differs, so this record becomes
                    ' the candidate for date correction. Its number goes to ObecnyRecord and its
                    ' old date and time are kept for the zbiorczy.dat search.
                    wyraz2 = "data"
                    ObecnyRecord = UserDefLoopCounter1
                    czrok = Val(Osoby.rokur) : czmiesiac = Val(Osoby.miesiacur) : czdzien = Val(Osoby.dzienur)
                    czgodz = Val(Osoby.godzinaur) : czgminuty = Val(Osoby.minutyur)
                End If
            Next UserDefLoopCounter1
            ' For a correction, answering No does not cancel. The data is then appended as a new
            ' record instead of overwriting the old one.
            If wyraz2 = "data" Then
                result = MsgBox("Dane horoskopowe " & VB.Trim(txtImie.Text) & " " & VB.Trim(txtNazwisko.Text) & " z inną datą znajdują się już w pliku " & spistemat(0) & ".dat" & vbCrLf & "Czy na pewno chcesz skorygować datę danych horoskopowych ?" & vbCrLf & "Jeżeli nie, dane zostaną dopisane do spisu", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Korekta istniejących danych horoskopowych")
            Else
                result = MsgBox("Czy na pewno chcesz dopisać do spisu dane horoskopowe " & VB.Trim(txtImie.Text) & " " & VB.Trim(txtNazwisko.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zapis nowych danych horoskopowych")
            End If

            ' For a correction the block runs whatever the answer was. For a new record, only Yes
            ' continues.
            If result = MsgBoxResult.Yes Or wyraz2 = "data" Then
                ' Rectification and relocation notes are saved only if the user confirms.
                ' Otherwise the comment is cleared, so no comment file is written below.
                If txtKomentarz.Text = "horoskop zrektyfikowany" Then
                    wynikKom = MsgBox("Czy zapisać informację o rektyfikacji horoskopu ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Rektyfikacja horoskopu")
                    If wynikKom = MsgBoxResult.No Then txtKomentarz.Text = Nothing
                ElseIf txtKomentarz.Text = "horoskop zrelokowany" Then
                    wynikKom = MsgBox("Czy zapisać informację o relokacji horoskopu ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Relokacja horoskopu")
                    If wynikKom = MsgBoxResult.No Then txtKomentarz.Text = Nothing
                End If
                ' Empty name fields become 25 spaces, and empty city and country fields become 24
                ' spaces further down.
                If txtNazwisko.Text = Nothing Then txtNazwisko.Text = VB.Space(25)
                If txtImie.Text = Nothing Then txtImie.Text = VB.Space(25)

                ' For ingress, aspect, Moon phase and eclipse charts, the chart name goes into
                ' nazwisko and the second field into imie. The second branch of the duplicate scan
                ' compares in that swapped order.
                If VB.Trim(txtImie.Text) = "Ingres planetarny" Or VB.Trim(txtImie.Text) = "Aspekt planetarny" Or VB.Trim(txtImie.Text) = "Faza Księżyca" Or VB.Trim(VB.Left(txtImie.Text, 9)) = "Zaćmienie" Then
                    Osoby.nazwisko = txtImie.Text : Osoby.imie = txtNazwisko.Text
                Else
                    Osoby.nazwisko = txtNazwisko.Text : Osoby.imie = txtImie.Text
                End If
                ' Str adds a leading space for positive numbers, so 1990 is stored as " 1990".
                ' Later reads go through Val or VB.Trim, which ignore it.
                Osoby.rokur = Str(y)
                ' Month and day are stored as two characters of ng starting at position 2*n+1. For
                ' month 3 this takes characters 7 and 8. Hours, minutes and seconds use the same
                ' slicing.
                Osoby.miesiacur = Mid(ng, 2 * m + 1, 2)
                Osoby.dzienur = Mid(ng, 2 * d + 1, 2)
                ' With wyraz2 = "data" these are the hour and minute of the matched record, taken in
                ' the loop, and they locate the old entry in zbiorczy.dat.
                If wyraz2 <> "data" Then czgodz = Val(Osoby.godzinaur)        ' używane do sprawdzenia czy we wprowadzonych danych nie ma już jakiegoś radixa;
                If wyraz2 <> "data" Then czgminuty = Val(Osoby.minutyur)
                Osoby.godzinaur = Mid(ng, 2 * g + 1, 2)
                Osoby.minutyur = Mid(ng, 2 * f + 1, 2)
                Osoby.sekundyur = Mid(ng, 2 * skd + 1, 2)
                If txtMiasto.Text = Nothing Then txtMiasto.Text = VB.Space(24)
                Osoby.miasto = txtMiasto.Text
                If txtPanstwo.Text = Nothing Then txtPanstwo.Text = VB.Space(24)
                Osoby.panstwo = txtPanstwo.Text
                ' The stored coordinates are the controls' Text, while the duplicate checks above
                ' used their Value.
                Osoby.stopnieDlug = txtDlugStopien.Text
                Osoby.minutyDlug = txtDlugMinuty.Text
                Osoby.dlugGeog = txtWE.Text
                Osoby.stopnieSzer = txtSzerStopien.Text
                Osoby.minutySzer = txtSzerMinuty.Text
                Osoby.szerGeog = txtNS.Text
                Osoby.strefa = txtStrefa.Text
                ' An empty sex field is stored as a single space. The zbiorczy.dat search compares
                ' this field after trimming.
                If txtPlec.Text = Nothing Then txtPlec.Text = " "
                Osoby.plec = txtPlec.Text
                ' spb 1 calls wykreslbiezacy and any other value calls wprowadz. The two loops
                ' below then read s and x, so this call must come first.
                If spb = 1 Then
                    Call wykreslbiezacy()
                Else
                    Call wprowadz()
                End If

                ' CShort(True) is -1, so j greater than 12 shifts the index by 2. j from 1 to 12
                ' reads s(1) to s(12), and j from 13 to 15 reads s(15) to s(17). Each
                ' wyliczpozy(j) call takes x0 for slot j.
                For j As Short = 1 To 15
                    x0 = s(j - 2 * CShort(j > 12))
                    wyliczpozy(j)
                Next j
                ' Slots 16 to 21 take x(1) to x(6). They end up in dom1 to dom6.
                For j As Short = 16 To 21
                    x0 = x(j - 15)
                    wyliczpozy(j)
                Next j
                ' plan(1) to plan(21) are read only after both wyliczpozy loops have run.
                Osoby.slonce = plan(1)
                Osoby.ksiezyc = plan(2)
                Osoby.merkury = plan(3)
                Osoby.wenus = plan(4)
                Osoby.mars = plan(5)
                Osoby.ceres = plan(6)
                Osoby.jowisz = plan(7)
                Osoby.saturn = plan(8)
                Osoby.uran = plan(9)
                Osoby.neptun = plan(10)
                Osoby.pluton = plan(11)
                Osoby.eris = plan(12)
                Osoby.wezel = plan(13)
                Osoby.lilith = plan(14)
                Osoby.chiron = plan(15)
                Osoby.dom1 = plan(16)
                Osoby.dom2 = plan(17)
                Osoby.dom3 = plan(18)
                Osoby.dom4 = plan(19)
                Osoby.dom5 = plan(20)
                Osoby.dom6 = plan(21)
                ' bezdom "t" wins over any house system and stores "B". An sd value not listed
                ' here leaves sysdom as Osoby already held it.
                If bezdom = "t" Then
                    Osoby.sysdom = "B"
                ElseIf sd = "Placidus" Then
                    Osoby.sysdom = "P"
                ElseIf sd = "Alcabitius" Then
                    Osoby.sysdom = "L"
                ElseIf sd = "Campanus" Then
                    Osoby.sysdom = "C"
                ElseIf sd = "Całoznakowe" Then
                    Osoby.sysdom = "Z"
                ElseIf sd = "Koch" Then
                    Osoby.sysdom = "K"
                ElseIf sd = "Porfiriusz" Then
                    Osoby.sysdom = "O"
                ElseIf sd = "Regiomontanus" Then
                    Osoby.sysdom = "R"
                ElseIf sd = "Topocentryczne" Then
                    Osoby.sysdom = "T"
                ElseIf sd = "Równe od Asc" Then
                    Osoby.sysdom = "A"
                ElseIf sd = "Równe od MC" Then
                    Osoby.sysdom = "M"
                End If

                ' A comment is written only if it is not empty and does not start with the
                ' placeholder word "komentarz". The koment flag "t" or "n" records which case
                ' applied.
                If txtKomentarz.Text <> "" And VB.Left(txtKomentarz.Text, 9) <> "komentarz" Then
                    Osoby.koment = "t"
                    plikKom = FreeFile()
                    ' The comment file name is built from the stored surname, first name,
                    ' day-month-year, hour-minute-second and city. It uses the already formatted
                    ' Osoby fields, so it follows the swapped name order of event charts.
                    kom = Application.StartupPath & "\koment\" & VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & VB.Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & VB.Trim(Osoby.miasto)
                    ' SprawdzKom runs after kom is set and before the file is opened.
                    SprawdzKom()
                    ' Output mode replaces any existing file of that name with the current comment
                    ' text.
                    FileOpen(plikKom, kom, OpenMode.Output)
                    PrintLine(plikKom, txtKomentarz.Text)
                    FileClose(plikKom) : plikKom = 0
                Else
                    Osoby.koment = "n"
                End If
                Osoby.uni = unic

                ' The record is overwritten in place only when a correction candidate exists and
                ' the user answered Yes.
                If wyraz2 = "data" And result = vbYes Then
                    FilePut(BazaNum, Osoby, ObecnyRecord)
                    wyraz = VB.Trim(txtImie.Text) & " " & VB.Trim(txtNazwisko.Text)
                    ' The list file is closed and BazaNum is cleared. WczytSpisOsob then reloads
                    ' cboOsoby, and the FileGet below relies on it having reopened the list under
                    ' BazaNum.
                    FileClose(BazaNum)
                    cboOsoby.Items.Clear() : BazaNum = 0 : osobyWczyt = 2
                    WczytSpisOsob()
                    ' The saved record is re-read so that Osoby and CurrentRecord point at the
                    ' corrected entry when the combo text is built.
                    FileGet(BazaNum, objO, ObecnyRecord)
                    Osoby = objO : CurrentRecord = ObecnyRecord
                    ' Entry text: Kontakt charts show only names and city. Charts with an empty
                    ' surname start with the first name. Foreign places also show the country.
                    ' Every entry ends with the record number in brackets, such as "[11]".
                    If VB.Trim(txtPanstwo.Text) = "Polska" Then
                        mpol = "p"
                        If VB.Trim(Osoby.imie) = "Kontakt" Or nieradix = "Kontakt" Then
                            spis1 = VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.miasto) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                        ElseIf VB.Trim(Osoby.nazwisko) <> Nothing Then
                            spis1 = VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                        Else
                            spis1 = VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                        End If
                    Else
                        mpol = "z"
                        If VB.Trim(Osoby.imie) = "Kontakt" Or nieradix = "Kontakt" Then
                            spis1 = VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.miasto) & "  " & VB.Trim(Osoby.panstwo) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                        ElseIf VB.Trim(Osoby.nazwisko) <> Nothing Then
                            spis1 = VB.Trim(Osoby.nazwisko) & "  " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & VB.Trim(Osoby.panstwo) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                        Else
                            spis1 = VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & VB.Trim(Osoby.panstwo) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                        End If
                    End If
                    cboOsoby.Text = spis1
                Else
                    ' The new record is written one past the last one, which extends the file by
                    ' 270 bytes.
                    FilePut(BazaNum, Osoby, LastRecord + 1)
                    ' Only when osobyWczyt is 1 does the new entry get a line in cboOsoby and
                    ' become the current record. Otherwise only the message name is set.
                    If osobyWczyt = 1 Then
                        CurrentRecord = CShort(LastRecord + 1)
                        If mpol = "p" Then
                            If VB.Trim(Osoby.imie) = "Kontakt" Or nieradix = "Kontakt" Then
                                spis1 = VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.miasto) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                            ElseIf VB.Trim(Osoby.nazwisko) <> Nothing Then
                                spis1 = VB.Trim(Osoby.nazwisko) & "  " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                            Else
                                spis1 = VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                            End If
                        Else
                            If VB.Trim(Osoby.imie) = "Kontakt" Or nieradix = "Kontakt" Then
                                spis1 = VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.miasto) & "  " & VB.Trim(Osoby.panstwo) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                            ElseIf VB.Trim(Osoby.nazwisko) <> Nothing Then
                                spis1 = VB.Trim(Osoby.nazwisko) & " " & VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & VB.Trim(Osoby.panstwo) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                            Else
                                spis1 = VB.Trim(Osoby.imie) & "  " & VB.Trim(Osoby.dzienur) & "." & VB.Trim(Osoby.miesiacur) & "." & VB.Trim(Osoby.rokur) & "  " & VB.Trim(Osoby.godzinaur) & ":" & VB.Trim(Osoby.minutyur) & ":" & VB.Trim(Osoby.sekundyur) & "  " & VB.Trim(Osoby.miasto) & "  " & VB.Trim(Osoby.panstwo) & "  " & "[" & VB.Trim(CStr(CurrentRecord)) & "]"
                            End If
                        End If
                        cboOsoby.Items.Add(spis1)
                        cboOsoby.Text = spis1
                        wyraz = VB.Trim(Osoby.imie) & " " & VB.Trim(Osoby.nazwisko)
                    Else
                        wyraz = VB.Trim(txtImie.Text) & " " & VB.Trim(txtNazwisko.Text)
                    End If
                End If

                ' When the open list is not zbiorczy itself (compared case-insensitively), the
                ' same change is also made in zbiorczy.dat.
                If LCase(spistemat(0)) <> "zbiorczy" Then

                    If wyraz2 = "data" And result = vbYes Then
                        ' The record just written is read back, so the copy stored in zbiorczy.dat
                        ' is the corrected one.
                        FileGet(BazaNum, objO, ObecnyRecord)
                        Osoby = objO

                        Dim plikZb As Byte = CByte(FreeFile())
                        ' zbiorczy.dat is opened in shared read-write random mode with the same
                        ' 270-byte records as the list.
                        FileOpen(plikZb, Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
                        'na wszelki wypadek sprawdzam też w pliku z danymi wszystkich osób, czy przypadkiem nie ma tam tych samych nowo wyliczonych danych
                        Dim rekordZb As OsobyInfo
                        ' The record count of zbiorczy.dat is taken the same way as for the list,
                        ' from file length divided by 270.
                        Dim ostatniZb As Short = CShort(FileLen(Application.StartupPath & "\osoby\zbiorczy.dat") / 270)

                        For i As Short = 1 To ostatniZb
                            FileGet(plikZb, objO, i)
                            rekordZb = objO
                            ' Matches the old date, hour and minute of the matched record and compares
                            ' sex too. Seconds and time zone play no part.
                            If VB.Trim(rekordZb.nazwisko) = VB.Trim(txtNazwisko.Text) And
                                VB.Trim(rekordZb.imie) = VB.Trim(txtImie.Text) And
                                Val(rekordZb.rokur) = czrok And
                                Val(rekordZb.miesiacur) = czmiesiac And
                                Val(rekordZb.dzienur) = czdzien And
                                Val(rekordZb.godzinaur) = czgodz And
                                Val(rekordZb.minutyur) = czgminuty And
                                VB.Trim(rekordZb.miasto) = VB.Trim(txtMiasto.Text) And
                                VB.Trim(rekordZb.panstwo) = VB.Trim(txtPanstwo.Text) And
                                Val(rekordZb.stopnieDlug) = txtDlugStopien.Value And
                                Val(rekordZb.minutyDlug) = txtDlugMinuty.Value And
                                rekordZb.dlugGeog = txtWE.Text And
                                Val(rekordZb.stopnieSzer) = txtSzerStopien.Value And
                                Val(rekordZb.minutySzer) = txtSzerMinuty.Value And
                                rekordZb.szerGeog = txtNS.Text And
                                VB.Trim(rekordZb.plec) = VB.Trim(txtPlec.Text) Then
                                ' The old entry in zbiorczy.dat is overwritten at the same
                                ' position. The file is closed before leaving the loop, so it must
                                ' not be closed again afterwards.
                                FilePut(plikZb, Osoby, i)

                                FileClose(plikZb)
                                MsgBox("Data danych horoskopowych " & wyraz & " została skorygowana w pliku " & spistemat(0) & ".dat i zbiorczy.dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Korekta istniejących danych horoskopowych")
                                ' Clearing the flag tells the lines after the loop that
                                ' zbiorczy.dat was already closed and reported.
                                wyraz2 = Nothing
                                Exit For
                            End If
                        Next i
                        ' No old entry was found in zbiorczy.dat: the file is closed here, and the
                        ' message names only the list file.
                        If wyraz2 = "data" Then FileClose(plikZb)
                        If wyraz2 = "data" Then MsgBox("Data danych horoskopowych " & wyraz & " została skorygowana w pliku " & spistemat(0) & ".dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Korekta istniejących danych horoskopowych")
                    Else
                        ' New records, and corrections the user declined, are appended to
                        ' zbiorczy.dat as well.
                        Call ZapiszZbiorczy()
                        MsgBox("Dane horoskopowe " & wyraz & " zostały dopisane do pliku " & spistemat(0) & ".dat i zbiorczy.dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Zapis nowych danych horoskopowych")
                    End If
                Else
                    ' With zbiorczy as the open list, the single write above is the only change,
                    ' so only a message follows.
                    If wyraz2 = "data" And result = vbYes Then
                        MsgBox("Data danych horoskopowych " & wyraz & " została skorygowana w pliku " & spistemat(0) & ".dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Korekta istniejących danych horoskopowych")
                    Else
                        MsgBox("Dane horoskopowe " & wyraz & " zostały dopisane do pliku " & spistemat(0) & ".dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Zapis nowych danych horoskopowych")
                    End If
                End If
            End If
        End If
        ' Reached after every completed save, whether it was a new record or a correction.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
ObslugaBledu:
        ' Handles every run-time error raised in the handler. A comment file left open by a failed
        ' write is not closed here.
        błąd()
    End Sub

End Class
