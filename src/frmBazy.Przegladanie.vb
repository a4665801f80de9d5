' Two side-by-side browsers, A and B, show people stored as fixed-length records in random-access
' files named after a list under the startup folder's osoby directory. Choosing a list in cboSpisA
' or cboSpisB opens that file, fills the grid and the drop-down with one entry per record, and
' then shows one record. The navigation buttons, grid clicks, drop-down picks and typed record
' numbers only update the 1-based grid row (ijA/ijB) and sometimes CurrentRecord, then call their
' side's display routine. The two sides share the objO/Osoby buffer and keep separate file
' numbers, BazaANum and BazaBNum, and a list already open on one side is refused on the other.
Partial Public Class frmBazy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The record count is the file length divided by the 270-byte record size; as a Short it is
    ''' limited to 32767.
    ''' </summary>
    Dim LastRecordA As Short ' ostatnia liczba rekordów w bazie
    Dim LastRecordB As Short ' ostatnia liczba rekordów w bazie
    ''' <summary>
    ''' This holds a record number in the file, taken from grid column 0, and not the grid row
    ''' position kept in ijA/ijB.
    ''' </summary>
    Dim CurrentRecordA As Short ' bieżaca właściwość, numer rekordu
    Dim CurrentRecordB As Short ' bieżaca właściwość, numer rekordu
    ''' <summary>
    ''' This is a 1-based grid row: row ijA - 1 of dgvSpisA is the one shown.
    ''' </summary>
    Dim ijA As Short                       ' numer rekordu
    Dim ijB As Short                       ' numer rekordu
    ''' <summary>
    ''' spisA and spisB are compared on each list change, so the same file is never opened on both
    ''' sides.
    ''' </summary>
    Dim spisA As String                ' nazwa spisu
    Dim spisB As String                ' nazwa spisu
    ''' <summary>
    ''' These start with indices 0 to 100 and are grown to the record count when a list holds more
    ''' than 100 records.
    ''' </summary>
    Dim wyborA(100) As Boolean
    Dim wyborB(100) As Boolean
    ''' <summary>
    ''' Set True at the end of every wyswietlOsobeB run that finds at least one record.
    ''' </summary>
    Dim wypełnijB As Boolean

    ''' <summary>
    ''' Shows side B's record at grid row ijB: it recounts records, clamps ijB, selects that row,
    ''' reads the record whose number is in column 0, and fills the text boxes and the drop-down
    ''' text.
    ''' </summary>
    Private Sub wyswietlOsobeB()

        ' The count is recomputed on every call, so records added to the file since the list was
        ' loaded are counted: for example, 27000 bytes / 270 = 100 records.
        LastRecordB = FileSystem.FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270  ' liczba rekordów w bazie
        ' Preserve keeps the flags already set when the array grows.
        If LastRecordB > 100 Then ReDim Preserve wyborB(LastRecordB)
        BindingNavigatorLastIndexB.Text = "z {" & LastRecordB.ToString() & "}"

        ' An empty file clears every field and exits early, so wypełnijB and the row-selection
        ' step at the end are skipped.
        If LastRecordB = 0 Then
            ' Nie istnieje żaden rekord.
            CurrentRecordB = 0
            txtRecordB.Text = ""
            txtImieB.Text = ""
            txtNazwiskoB.Text = ""
            txtDataB.Text = ""
            txtCzasB.Text = ""
            txtPlecB.Text = ""
            txtMiastoB.Text = ""
            txtPanstwoB.Text = ""
            txtDlugoscB.Text = ""
            txtSzerokoscB.Text = ""
            txtStrefaB.Text = ""
            txtKomentarzB.Text = ""
            BindingNavigatorCurrentIndexB.Text = CurrentRecordB.ToString()
            BindingNavigatorLastIndexB.Text = "z {" & LastRecordB.ToString() & "}"
            ToolStripSpisB.Text = ""
            Exit Sub

        Else

            ' Sprawdza uchwyt pliku bazy danych.
            If BazaBNum = 0 Then
                ' The file is opened lazily if no file number is held yet, using the same 270-byte
                ' record length, in shared mode.
                BazaBNum = FileSystem.FreeFile()
                FileSystem.FileOpen(BazaBNum, Application.StartupPath & "\osoby\" & spisB & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            End If

            ' Because this If is on one line, the zero check runs only when ijB is not above the
            ' count: ijB 9 with 5 records becomes 5, and ijB 0 becomes 1.
            If ijB > LastRecordB Then ijB = LastRecordB Else If ijB = 0 Then ijB = 1
            dgvSpisB.Rows(ijB - 1).Selected = True
            dgvSpisB.CurrentCell = dgvSpisB.Item(0, ijB - 1)
            ' The record read is chosen by the id in column 0, not by the row position, so
            ' reordered rows still load the right record.
            CurrentRecordB = dgvSpisB.Item(0, ijB - 1).Value
            BindingNavigatorCurrentIndexB.Text = CurrentRecordB.ToString()

            ' FileGet reads the 1-based record CurrentRecordB into objO, which is then copied into
            ' Osoby for field access.
            FileSystem.FileGet(BazaBNum, objO, CurrentRecordB)
            Osoby = objO
            ' The trailing "[n]" holds the record number, and ToolStripSpisB_SelectedIndexChanged
            ' parses it back.
            ToolStripSpisB.Text = Trim(Osoby.nazwisko) & "   " & Trim(Osoby.imie) & "   " & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & "  " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur &
                                        "   " & Trim(Osoby.miasto) & "  [" & Trim(CurrentRecordB.ToString) & "]"

            txtRecordB.Text = CurrentRecordB.ToString()
            txtImieB.Text = Trim(Osoby.imie)
            txtNazwiskoB.Text = Trim(Osoby.nazwisko)
            txtDataB.Text = Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur)
            ' Seconds are shown only when Deklar.liczSekundy is set.
            If Deklar.liczSekundy Then txtCzasB.Text = Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & ":" & Trim(Osoby.sekundyur) Else txtCzasB.Text = Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur)
            txtPlecB.Text = Osoby.plec
            txtMiastoB.Text = Trim(Osoby.miasto)
            txtPanstwoB.Text = Trim(Osoby.panstwo)
            txtDlugoscB.Text = Trim(Osoby.stopnieDlug) & "°" & Trim(Osoby.minutyDlug) & "' " & Trim(Osoby.dlugGeog)
            txtSzerokoscB.Text = Trim(Osoby.stopnieSzer) & "°" & Trim(Osoby.minutySzer) & "' " & Trim(Osoby.szerGeog)
            txtStrefaB.Text = Trim(Osoby.strefa)

            'Odczytuje komentarz jeśli istnieje.
            If Osoby.koment = "t" Then
                kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & Trim(Osoby.miasto)
                ' If FileNum is still open, it is closed and its number reused; otherwise a free
                ' number is taken.
                If FileNum > 0 Then FileSystem.FileClose(FileNum) Else FileNum = FreeFile()
                If IO.File.Exists(kom) Then
                    FileSystem.FileOpen(FileNum, kom, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                    If FileSystem.EOF(FileNum) Then
                        txtKomentarzB.Text = ""
                    Else
                        ' Input reads one delimited field, up to a comma or line end unless the
                        ' text is quoted, so only that first field appears in the box.
                        FileSystem.Input(FileNum, kom1)
                        txtKomentarzB.Text = kom1
                    End If
                Else
                    txtKomentarzB.Text = ""
                End If

                FileSystem.FileClose(FileNum)
                ' Resetting to 0 makes the next call take the FreeFile branch instead of closing
                ' an unopened number.
                FileNum = 0
            Else
                txtKomentarzB.Text = ""
            End If

        End If
        wypełnijB = True
        ' The current row stays highlighted only while panB is enabled.
        dgvSpisB.CurrentRow.Selected = panB.Enabled
    End Sub

    ''' <summary>
    ''' The record number is recovered from the "[n]" suffix of the chosen text. For "... [12]",
    ''' Right 6 gives "w [12]" with any leading character, Mid 1..5 drops "]", the loop strips up to
    ''' "[", and the final Right gives "12". The 6-character window holds the "[" only for numbers
    ''' of up to four digits.
    ''' </summary>
    Private Sub ToolStripSpisA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripSpisA.SelectedIndexChanged

        Dim s As String = Mid(Microsoft.VisualBasic.Right(ToolStripSpisA.Text, 6), 1, 5)
        Do While Not Microsoft.VisualBasic.Left(s, 1) = "["
            s = Microsoft.VisualBasic.Right(s, Microsoft.VisualBasic.Len(s) - 1)
        Loop
        CurrentRecordA = Microsoft.VisualBasic.Right(s, Microsoft.VisualBasic.Len(s) - 1)
        ' A parsed 0 is treated as record 1.
        If Me.CurrentRecordA = 0 Then Me.CurrentRecordA = 1

        FileSystem.FileGet(BazaANum, objO, CurrentRecordA)
        Osoby = objO

        ' This finds the grid row holding this record number; if none matches, ijA keeps its
        ' previous value.
        For i As Short = 1 To LastRecordA
            If CurrentRecordA = CShort(dgvSpisA.Item(0, i - 1).Value) Then
                ' Identyfikator zbieżny z wyborem
                ijA = i
                Exit For
            End If
        Next
        Call wyswietlOsobeA()
    End Sub

    ''' <summary>
    ''' Opens the list chosen for side A, refills its grid and drop-down, then shows a record.
    ''' Picking the list already open on side B restores the previous name and warns.
    ''' </summary>
    Private Sub cboSpisA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSpisA.SelectedIndexChanged
        If Not cboSpisA.Text = spisB Then
            spisA = cboSpisA.Text
            ' The first use takes a free file number; later uses close the old file and reopen on
            ' the same number.
            If BazaANum = 0 Then BazaANum = FileSystem.FreeFile() Else FileSystem.FileClose(BazaANum)
            LastRecordA = FileSystem.FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270  ' liczba rekordów w bazie
            If LastRecordA > 100 Then
                ' The array is redimensioned without Preserve, so flags from the previous list are
                ' dropped.
                ReDim wyborA(LastRecordA)
            End If
            ' The record length here is Len(Osoby), while the count above divides by 270; the two
            ' must match for record numbers to line up.
            FileSystem.FileOpen(BazaANum, Application.StartupPath & "\osoby\" & spisA & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Osoby))
        Else
            cboSpisA.Text = spisA
            MsgBox("Spis """ & spisB & """ jest już wybrany w sąsiednim oknie", vbExclamation, "Wybór spisu tematycznego")
            Exit Sub
        End If

        ' Zmiana Tytułu Okna
        My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U  """ & spisA & """"
        ' Row height is 22 at base scale, multiplied by skalaY.
        dgvSpisA.RowTemplate.Height = 22 * skalaY 'formularz 22

        ' The grid and drop-down are cleared first, so switching lists never mixes rows from two
        ' files.
        dgvSpisA.Rows.Clear()
        ToolStripSpisA.Items.Clear()
        ToolStripSpisA.Text = vbNullString

        ' Records are read in file order, so right after loading, grid row lpA - 1 holds record
        ' lpA.
        For lpA As Short = 1 To LastRecordA
            ' Generuje listę ComboBox
            FileSystem.FileGet(BazaANum, objO, lpA)
            Osoby = objO
            lp = lpA
            ' Column 0 receives the record number that later handlers search for; the grid shows
            ' dates as year.month.day.
            dgvSpisA.Rows.Add(lp, Trim(Osoby.imie), Trim(Osoby.nazwisko), Trim(Osoby.plec), Trim(Osoby.rokur) & "." & Osoby.miesiacur & "." & Osoby.dzienur, Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur, Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))

            ' A first character of code 0 marks a name field that was never filled; it is blanked
            ' so the drop-down shows no null characters.
            If Microsoft.VisualBasic.Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = vbNullString
            If Microsoft.VisualBasic.Asc(Osoby.imie) = 0 Then Osoby.imie = vbNullString
            ToolStripSpisA.Items.Add(Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & " " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur &
                                                  " " & Trim(Osoby.miasto) & " [" & Trim(lpA.ToString) & "]")

        Next lpA
        If LastRecordA > 0 Then
            ' With the grid visible, ijA is taken from the current row's idA value; otherwise it
            ' is 1. With no records, ijA keeps its old value.
            If dgvSpisA.Visible Then ijA = dgvSpisA.CurrentRow.Cells("idA").Value Else ijA = 1
        End If
        Call wyswietlOsobeA()
    End Sub

    ''' <summary>
    ''' Maps the clicked row to ijA. If the clicked record matches the one at the old row, the
    ''' clicked row's index + 1 is used directly; otherwise the grid is searched for that id. ijA
    ''' must already point at an existing row for the first lookup.
    ''' </summary>
    Private Sub dgvSpisA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSpisA.CellClick
        CurrentRecordA = dgvSpisA.CurrentRow.Cells("idA").Value
        If CurrentRecordA = CShort(dgvSpisA.Item(0, ijA - 1).Value) Then
            ijA = CShort(dgvSpisA.CurrentRow.Index + 1)
        Else
            For i As Short = 1 To LastRecordA
                If CurrentRecordA = CShort(dgvSpisA.Item(0, i - 1).Value) Then
                    ' Identyfikator zbieżny z wyborem
                    ijA = i
                    Exit For
                End If
            Next
        End If
        Call wyswietlOsobeA()
    End Sub

    Private Sub BindingNavigatorMoveNextIndexA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextIndexA.Click
        ' At the last row this beeps, but the record is still redisplayed.
        If ijA < LastRecordA Then ijA += 1 Else Beep()
        Call wyswietlOsobeA()
    End Sub

    Private Sub BindingNavigatorMoveLastIndexA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastIndexA.Click
        ' With no records this sets ijA to 0.
        ijA = LastRecordA
        Call wyswietlOsobeA()
    End Sub

    Private Sub BindingNavigatorMovePreviousIndexA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousIndexA.Click
        ' At row 1 this beeps and stays on that row.
        If ijA > 1 Then ijA -= 1 Else Beep()
        Call wyswietlOsobeA()
    End Sub

    Private Sub BindingNavigatorMoveFirstIndexA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstIndexA.Click
        ijA = 1
        Call wyswietlOsobeA()
    End Sub

    ''' <summary>
    ''' Allows only digits (codes 48–57), backspace (8) and Enter (13); any other key shows a
    ''' message and is swallowed by setting KeyChar to 0. Enter moves focus to ToolStripSpisA, which
    ''' fires the LostFocus check.
    ''' </summary>
    Private Sub BindingNavigatorCurrentIndexA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BindingNavigatorCurrentIndexA.KeyPress
        Dim keyAscii As Short = Asc(e.KeyChar)
        If ((keyAscii < 48) Or (keyAscii > 57)) And (keyAscii <> 8) And (keyAscii <> 13) Then
            MsgBox("Wprowadzony znak nie jest cyfrą.", vbExclamation, "Wprowadzanie numeru rekordu")
            e.KeyChar = ChrW(0)
            keyAscii = 0
        ElseIf keyAscii = 13 Then
            keyAscii = 0
            ToolStripSpisA.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The typed value is a record number from 1 to LastRecordA, mapped to its grid row by search.
    ''' With 40 records, typing 41 beeps, puts back the current number and keeps focus in the box.
    ''' </summary>
    Private Sub BindingNavigatorCurrentIndexA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorCurrentIndexA.LostFocus
        If Val(BindingNavigatorCurrentIndexA.Text) > 0 And Val(BindingNavigatorCurrentIndexA.Text) <= LastRecordA Then
            ' Wyświetla nowy zapis
            CurrentRecordA = BindingNavigatorCurrentIndexA.Text
            For i As Short = 1 To LastRecordA
                If CurrentRecordA = CShort(dgvSpisA.Item(0, i - 1).Value) Then
                    ' Identyfikator zbieżny z wyborem
                    ijA = i
                    Exit For
                End If
            Next
            Call wyswietlOsobeA()
        Else
            Beep()
            BindingNavigatorCurrentIndexA.Text = CurrentRecordA.ToString()
            BindingNavigatorCurrentIndexA.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors cboSpisA_SelectedIndexChanged for side B, but opens the file with a literal 270-byte
    ''' record length.
    ''' </summary>
    Private Sub cboSpisB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSpisB.SelectedIndexChanged
        If Not cboSpisB.Text = spisA Then
            spisB = cboSpisB.Text
            If BazaBNum = 0 Then BazaBNum = FileSystem.FreeFile() Else FileSystem.FileClose(BazaBNum)
            LastRecordB = FileSystem.FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270  ' liczba rekordów w bazie
            ' Also redimensioned without Preserve, unlike the Preserve growth in wyswietlOsobeB.
            If LastRecordB > 100 Then ReDim wyborB(LastRecordB)
            FileSystem.FileOpen(BazaBNum, Application.StartupPath & "\osoby\" & spisB & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        Else
            cboSpisB.Text = spisB
            MsgBox("Spis """ & spisA & """ jest już wybrany w sąsiednim oknie", vbExclamation, "Wybór spisu tematycznego")
            Exit Sub
        End If

        My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U  """ & spisB & """"
        dgvSpisB.RowTemplate.Height = 22 * skalaY 'formularz 22

        dgvSpisB.Rows.Clear()
        ToolStripSpisB.Items.Clear()
        ToolStripSpisB.Text = ""

        For lpB As Short = 1 To LastRecordB
            ' Generuje listę ComboBox
            FileSystem.FileGet(BazaBNum, objO, lpB)
            Osoby = objO
            lp = lpB
            dgvSpisB.Rows.Add(lp, Trim(Osoby.imie), Trim(Osoby.nazwisko), Trim(Osoby.plec), Trim(Osoby.rokur) & "." & Osoby.miesiacur & "." & Osoby.dzienur, Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur, Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
            If Microsoft.VisualBasic.Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = vbNullString
            If Microsoft.VisualBasic.Asc(Osoby.imie) = 0 Then Osoby.imie = vbNullString
            ToolStripSpisB.Items.Add(Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) & " " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur &
                                                  " " & Trim(Osoby.miasto) & " [" & Trim(lpB.ToString) & "]")
        Next lpB
        If LastRecordB > 0 Then
            ' The same start-row rule as side A, read from the idB column.
            If dgvSpisB.Visible Then ijB = dgvSpisB.CurrentRow.Cells("idB").Value Else ijB = 1
        End If
        Call wyswietlOsobeB()
    End Sub

    Private Sub BindingNavigatorMoveNextIndexB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextIndexB.Click
        ' Steps forward through grid rows; wyswietlOsobeB also clamps ijB to the current count.
        If ijB < LastRecordB Then ijB += 1 Else Beep()
        Call wyswietlOsobeB()
    End Sub

    Private Sub BindingNavigatorMoveLastIndexB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastIndexB.Click
        ' With no records, wyswietlOsobeB takes its empty branch.
        ijB = LastRecordB
        Call wyswietlOsobeB()
    End Sub

    Private Sub BindingNavigatorMovePreviousIndexB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousIndexB.Click
        If ijB > 1 Then ijB -= 1 Else Beep()
        Call wyswietlOsobeB()
    End Sub

    Private Sub BindingNavigatorMoveFirstIndexB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstIndexB.Click
        ijB = 1
        Call wyswietlOsobeB()
    End Sub

    ''' <summary>
    ''' Uses the same key filter as side A; Enter moves focus to ToolStripSpisB to trigger
    ''' validation.
    ''' </summary>
    Private Sub BindingNavigatorCurrentIndexB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BindingNavigatorCurrentIndexB.KeyPress
        Dim keyAscii As Short = Asc(e.KeyChar)
        If ((keyAscii < 48) Or (keyAscii > 57)) And (keyAscii <> 8) And (keyAscii <> 13) Then
            MsgBox("Wprowadzony znak nie jest cyfrą.", vbExclamation, "Wprowadzanie numeru rekordu")
            e.KeyChar = ChrW(0)
            keyAscii = 0
        ElseIf keyAscii = 13 Then
            keyAscii = 0
            ToolStripSpisB.Focus()
        End If

    End Sub

    Private Sub BindingNavigatorCurrentIndexB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorCurrentIndexB.LostFocus
        ' Accepts record numbers from 1 to LastRecordB; anything else beeps and restores the shown
        ' number.
        If Val(BindingNavigatorCurrentIndexB.Text) > 0 And Val(BindingNavigatorCurrentIndexB.Text) <= LastRecordB Then
            ' Wyświetla nowy zapis
            CurrentRecordB = BindingNavigatorCurrentIndexB.Text
            For i As Short = 1 To LastRecordB
                If CurrentRecordB = CShort(dgvSpisB.Item(0, i - 1).Value) Then
                    ' Identyfikator zbieżny z wyborem
                    ijB = i
                    Exit For
                End If
            Next
            Call wyswietlOsobeB()
        Else
            Beep()
            BindingNavigatorCurrentIndexB.Text = CurrentRecordB.ToString()
            BindingNavigatorCurrentIndexB.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same fast path and fallback search as dgvSpisA_CellClick, so ijB must be a valid
    ''' row before the click.
    ''' </summary>
    Private Sub dgvSpisB_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSpisB.CellClick
        CurrentRecordB = dgvSpisB.CurrentRow.Cells("idB").Value
        If CurrentRecordB = CShort(dgvSpisB.Item(0, ijB - 1).Value) Then
            ijB = CShort(dgvSpisB.CurrentRow.Index + 1)
        Else
            For i As Short = 1 To LastRecordB
                If CurrentRecordB = CShort(dgvSpisB.Item(0, i - 1).Value) Then
                    ' Identyfikator zbieżny z wyborem
                    ijB = i
                    Exit For
                End If
            Next
        End If
        Call wyswietlOsobeB()
    End Sub

    ''' <summary>
    ''' Parses "[n]" from the end of the text just as the side A handler does, reads that record,
    ''' locates its grid row, then redisplays it through wyswietlOsobeB, which reads the record
    ''' again by the grid id.
    ''' </summary>
    Private Sub ToolStripSpisB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripSpisB.SelectedIndexChanged
        Dim s As String = Mid(Microsoft.VisualBasic.Right(ToolStripSpisB.Text, 6), 1, 5)
        Do While Not Microsoft.VisualBasic.Left(s, 1) = "["
            s = Microsoft.VisualBasic.Right(s, Microsoft.VisualBasic.Len(s) - 1)
        Loop
        CurrentRecordB = Microsoft.VisualBasic.Right(s, Microsoft.VisualBasic.Len(s) - 1)
        If Me.CurrentRecordB = 0 Then Me.CurrentRecordB = 1

        FileSystem.FileGet(BazaBNum, objO, CurrentRecordB)
        Osoby = objO

        For i As Short = 1 To LastRecordB
            If CurrentRecordB = CShort(dgvSpisB.Item(0, i - 1).Value) Then
                ' Identyfikator zbieżny z wyborem
                ijB = i
                Exit For
            End If
        Next
        Call wyswietlOsobeB()

    End Sub

End Class
