' Loads saved settings and database listings into shared module variables and form combo boxes.
' wczytajUstawWed reads nine comma-separated numbers from wedyjska.txt beside the executable. It
' forces each number into its allowed range or replaces it with a default, rewrites the file with
' the checked values, and copies three of them into stylWed, division and dashas. WczytSpisMiast
' and WczytSpisOsob fill the combo box chosen by the ojciec or matka string with one line per
' record. A data file is opened on its shared handle (miastaNum or BazaNum) only while that handle
' is zero, so later calls reuse it. Both list loaders save forma on entry, restore it on exit, and
' set a loaded flag to 1 when the list is filled or 0 when the database is empty.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Proced
    Public Sub wczytajUstawWed()
        Dim nr As Byte
        Dim linia1 As String
        ' The same handle serves the read pass and the Else branch that creates the file.
        nr = FreeFile()
        If System.IO.File.Exists(Application.StartupPath & "\wedyjska.txt") Then
            FileOpen(nr, Application.StartupPath & "\wedyjska.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            ' Reads up to nine values in order; wed(j) is filled at step j.
            For j As Short = 1 To 9 'wczytaj ustawienia wedyjskie
                ' If the file ends early, slots j through 9 get their defaults and reading stops.
                ' For example, a file holding only "1,2" keeps wed(1)=1 and wed(2)=2 and gives
                ' wed(3..9) the values 0,1,5,7,8,10,2.
                If EOF(nr) Then
                    For i As Short = j To 9
                        If i = 1 Then wed(i) = 2
                        If i = 2 Then wed(i) = 1
                        If i = 3 Then wed(i) = 0
                        If i = 4 Then wed(i) = 1
                        If i = 5 Then wed(i) = 5
                        If i = 6 Then wed(i) = 7
                        If i = 7 Then wed(i) = 8
                        If i = 8 Then wed(i) = 10
                        If i = 9 Then wed(i) = 2
                    Next
                    Exit For
                Else
                    Input(nr, wed(j))
                    ' Each value is checked only on its own step. wed(1) must be 1 or 2, and
                    ' wed(2) must be 1 to 3. wed(3) becomes 0 if above 18. wed(4) to wed(8) must
                    ' be 1 to 18. wed(9) becomes 2 if above 8. For example, 25 read at position 5
                    ' becomes 5.
                    If j = 1 And wed(1) <> 1 And wed(1) <> 2 Then wed(1) = 2
                    If j = 2 And (wed(2) = 0 Or wed(2) > 3) Then wed(2) = 1
                    If j = 3 And wed(3) > 18 Then wed(3) = 0
                    If j = 4 And (wed(4) = 0 Or wed(4) > 18) Then wed(4) = 1
                    If j = 5 And (wed(5) = 0 Or wed(5) > 18) Then wed(5) = 5
                    If j = 6 And (wed(6) = 0 Or wed(6) > 18) Then wed(6) = 7
                    If j = 7 And (wed(7) = 0 Or wed(7) > 18) Then wed(7) = 8
                    If j = 8 And (wed(8) = 0 Or wed(8) > 18) Then wed(8) = 10
                    If j = 9 And wed(9) > 8 Then wed(9) = 2
                End If
            Next
            If nr > 0 Then FileClose(nr)
            'zapisz ustawienia wed
            nr = FreeFile()
            ' Output mode empties the file first, so each run writes back the checked values as
            ' nine comma-separated numbers.
            FileOpen(nr, Application.StartupPath & "\wedyjska.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            For i As Short = 1 To 8
                Print(nr, wed(i).ToString & ",")
            Next
            ' The last value is written without a trailing comma.
            Print(nr, wed(9).ToString)
        Else
            wed(1) = 2
            wed(2) = 1
            wed(3) = 0
            wed(4) = 1
            wed(5) = 5
            wed(6) = 7
            wed(7) = 8
            wed(8) = 10
            wed(9) = 2
            FileOpen(nr, Application.StartupPath & "\wedyjska.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            linia1 = "2,1,0,1,5,7,8,10,2"
            Print(nr, linia1)
        End If
        ' Only entries 1, 2 and 9 are copied to named variables; other code reads entries 3 to 8
        ' through wed.
        stylWed = wed(1)
        division = wed(2)
        dashas = wed(9)
        ' Closes whichever output file was opened in either branch; nr is reset so the handle is
        ' no longer held.
        FileClose(nr)
        nr = 0
    End Sub
    Public Sub WczytSpisMiast()
        Dim forma0 As String
        Dim miasta As String
        ' forma is restored at the end of the method, but only when the list is filled; the
        ' empty-database exit leaves it untouched.
        forma0 = forma
        CurrentRecord = 1
        ' LastMiasta gives the record count; records are numbered from 1.
        LastRecord = LastMiasta
        ' An empty database only shows a warning, sets the flag to 0 and leaves every combo box
        ' untouched.
        If LastRecord = 0 Then
            Beep()
            MsgBox("Baza miejscowości polskich jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie miejscowości polskich")
            miastaWczyt = 0
            Exit Sub
        Else
            ' A zero handle means Miasta.dat is not open yet; it is opened once with record length
            ' Len(Miasta) and left open.
            If miastaNum = 0 Then
                miastaNum = CByte(FreeFile())
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Miasta))
            End If
        End If
        If ojciec = "dane" Then
            ' A placeholder is shown and the combo is repainted before the loop, which runs
            ' without yielding.
            frmDane.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmDane.cboMiasta.Refresh()
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmMiasta.cboMiasta.Refresh()
        ElseIf ojciec = "relokacja" Then
            frmRelokacja.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmRelokacja.cboMiasta.Refresh()
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmMiastaDMR.cboMiasta.Refresh()
        ElseIf ojciec = "miastaMR" Then
            frmMiastaMR.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmMiastaMR.cboMiasta.Refresh()
        ElseIf ojciec = "horarna" Then
            frmHorarna.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmHorarna.cboMiasta.Refresh()
        ElseIf ojciec = "poczęcie" Then
            frmInfo.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich"
            frmInfo.cboMiasta.Refresh()
        End If
        'wypełnij combo z listą istniejących miast
        spis0 = ""
        Do While CurrentRecord <= LastRecord
            ' City name, longitude and latitude come from the in-memory arrays, with the record
            ' number in brackets. For example, record 12 with "Kraków", 19, 57, 50, 3 gives
            ' "Kraków  19°57' E 50°3' N  [12]". Minutes are not zero-padded.
            miasta = Trim(miasto(CurrentRecord)) & "  " & miastosd(CurrentRecord).ToString & "°" & miastomd(CurrentRecord).ToString & "' E " & miastoss(CurrentRecord).ToString & "°" & miastoms(CurrentRecord).ToString & "' N  [" & Trim(CurrentRecord.ToString) & "]"
            If ojciec = "dane" Then
                frmDane.cboMiasta.Items.Add(miasta)
            ElseIf ojciec = "miasta" Then
                frmMiasta.cboMiasta.Items.Add(miasta)
            ElseIf ojciec = "relokacja" Then
                frmRelokacja.cboMiasta.Items.Add(miasta)
            ElseIf ojciec = "miastaDMR" Then
                frmMiastaDMR.cboMiasta.Items.Add(miasta)
            ElseIf ojciec = "miastaMR" Then
                frmMiastaMR.cboMiasta.Items.Add(miasta)
            ElseIf ojciec = "horarna" Then
                frmHorarna.cboMiasta.Items.Add(miasta)
            ElseIf ojciec = "poczęcie" Then
                frmInfo.cboMiasta.Items.Add(miasta)
            End If
            CurrentRecord += 1
        Loop
        ' The first item is shown and focus moves to the form's exit or OK button. "relokacja" is
        ' not handled here, so that form keeps the placeholder text.
        If ojciec = "dane" Then
            frmDane.cboMiasta.Text = frmDane.cboMiasta.Items(0)
            frmDane.cmdWyjscie.Focus()
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboMiasta.Text = frmMiasta.cboMiasta.Items(0)
            frmMiasta.cmdOK.Focus()
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboMiasta.Text = frmMiastaDMR.cboMiasta.Items(0)
            frmMiastaDMR.cmdOK.Focus()
        ElseIf ojciec = "miastaMR" Then
            frmMiastaMR.cboMiasta.Text = frmMiastaMR.cboMiasta.Items(0)
            frmMiastaMR.cmdOK.Focus()
        ElseIf ojciec = "horarna" Then
            frmHorarna.cboMiasta.Text = frmHorarna.cboMiasta.Items(0)
            frmHorarna.cmdWyjscie.Focus()
        ElseIf ojciec = "poczęcie" Then
            frmInfo.cboMiasta.Text = frmInfo.cboMiasta.Items(0)
            frmInfo.cmdOK.Focus()
        End If
        miastaWczyt = 1
        forma = forma0
    End Sub
    Public Sub WczytSpisOsob() 'wczytanie bazy osób do combo
        Dim forma0 As String
        Dim linia As String
        forma0 = forma
        ' The people database file is named after spistemat(0) and lives in the osoby subfolder.
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
        ' The record count is the file length divided by the 270-byte record size; for example, a
        ' 540-byte file gives 2 records.
        LastRecord = FileLen(bazadat) / 270
        ' For an empty file, the form named by matka gets a warning and a title in its combo box;
        ' the flag is set to 0 and BazaNum stays as it was.
        If LastRecord = 0 Then
            If matka = "dane" Then
                Beep()
                MsgBox("Baza danych horoskopowych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie danych horoskopowych")
                frmDane.cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0)
            ElseIf matka = "biorytmy" Then
                Beep()
                MsgBox("Baza danych biorytmicznych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie danych biorytmicznych")
                frmBiorytmy.cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0)
            ElseIf matka = "projekt" Then
                Beep()
                MsgBox("Baza danych projektowanych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie danych projektowanych")
                frmProjekt.cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0)
            End If
            osobyWczyt = 0
            Exit Sub
        Else
            ' The file is opened once with 270-byte records, matching the length used for the
            ' count above.
            If BazaNum = 0 Then
                BazaNum = CByte(FreeFile())
                FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            End If
        End If

        CurrentRecord = 1
        If matka = "dane" Then
            ' Only the "dane" combo is sorted; the other two keep the records in file order.
            frmDane.cboOsoby.Sorted = True
            frmDane.cboOsoby.Text = "  wczytuję alfabetyczny spis danych horoskopowych"
            frmDane.cboOsoby.Refresh()
        ElseIf matka = "biorytmy" Then
            frmBiorytmy.cboOsoby.Text = "  wczytuję spis danych biorytmicznych"
            frmBiorytmy.cboOsoby.Refresh()
        ElseIf matka = "projekt" Then
            frmProjekt.cboOsoby.Text = "  wczytuję spis danych horoskopowych"
            frmProjekt.cboOsoby.Refresh()
        End If
        Do While CurrentRecord <= LastRecord
            ' Each record is read into objO and then cast to OsobyInfo.
            FileGet(BazaNum, objO, CurrentRecord)
            Osoby = CType(objO, OsobyInfo)
            ' A field whose first character is code 0 has never been written. It is replaced with
            ' spaces of its width, so the Trim calls below give empty text.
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
            ' There are four line formats. The country is added only when it is not "Polska", and
            ' the surname is left out when imie is "Horoskop efemerydalny". For example, record 7
            ' with Nowak, Jan, 5, 3, 1980, 14, 30, 0, Kraków, Polska gives "Nowak  Jan  5.3.1980
            ' 14:30:0  Kraków  [7]".
            If Trim(Osoby.panstwo) = "Polska" Then
                If Trim(Osoby.imie) <> "Horoskop efemerydalny" Then
                    linia = Trim(Osoby.nazwisko) & "  " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur) & "  " & Trim(Osoby.miasto) & "  [" & Trim(CurrentRecord.ToString) & "]"
                Else
                    linia = Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur) & "  " & Trim(Osoby.miasto) & "  [" & Trim(CurrentRecord.ToString) & "]"
                End If
            Else
                If Trim(Osoby.imie) <> "Horoskop efemerydalny" Then
                    linia = Trim(Osoby.nazwisko) & "  " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur) & "  " & Trim(Osoby.miasto) & "  " & Trim(Osoby.panstwo) & "  [" & Trim(CurrentRecord.ToString) & "]"
                Else
                    linia = Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur) & "  " & Trim(Osoby.miasto) & "  " & Trim(Osoby.panstwo) & "  [" & Trim(CurrentRecord.ToString) & "]"
                End If
            End If
            If matka = "dane" Then
                frmDane.cboOsoby.Items.Add(linia)
            ElseIf matka = "biorytmy" Then
                frmBiorytmy.cboOsoby.Items.Add(linia)
            ElseIf matka = "projekt" Then
                frmProjekt.cboOsoby.Items.Add(linia)
            End If
            CurrentRecord += 1
        Loop
        ' The first item is shown, and bazka is stored in bazaWczyt slot 1, 3 or 5, depending on
        ' the form that asked.
        If matka = "dane" Then
            frmDane.cboOsoby.Text = frmDane.cboOsoby.Items(0)
            bazaWczyt(1) = bazka
        ElseIf matka = "biorytmy" Then
            frmBiorytmy.cboOsoby.Text = frmBiorytmy.cboOsoby.Items(0)
            bazaWczyt(3) = bazka
        ElseIf matka = "projekt" Then
            frmProjekt.cboOsoby.Text = frmProjekt.cboOsoby.Items(0)
            bazaWczyt(5) = bazka
        End If
        ' The flag is set to 1 only after the list has been filled.
        osobyWczyt = 1
        forma = forma0
    End Sub
End Module
