' Handles three actions of the horoscope data form: deleting a Polish city from Miasta.dat,
' committing the entered data to memory slot A, B or C, and switching the city pickers between the
' Polish and foreign lists. Deletion rewrites the 35-byte random-access file into Roboczy.dat
' without the chosen record, then swaps the files, reopens the shared file number miastaNum and
' reloads the combo. The edits are refused while spb is 1, and OkreslStan runs after every
' deletion attempt that gets past the early checks.
Imports System.IO

Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    Public WithEvents optPamiecB As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Declared WithEvents so optZagraniczne_CheckedChanged below can handle its CheckedChanged
    ''' event.
    ''' </summary>
    Public WithEvents optZagraniczne As System.Windows.Forms.RadioButton

    Private Sub cmdUsunMiasto_Click(sender As Object, e As EventArgs) Handles cmdUsunMiasto.Click
        If spb = 1 Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", 48, "Spis bieżący danych horoskopowych")
            Exit Sub
        End If
        ' Beeps and stops if no list is chosen, or if the list matching the selected radio button
        ' has not been loaded.
        If spis2 = "" Or (optPolskie.Checked And miastaWczyt = 0) Or (optPolskie.Checked = False And townWczyt = 0 And townsWczyt = 0) Then
            Beep()
            Exit Sub
        End If
        ' Miasta.dat holds 35-byte records, so a length below 35 means there is nothing to delete.
        If spis2 = "miasta" And ((FileLen(Application.StartupPath & "\Miasta.dat")) / 35) = 0 Then
            Beep()
            Exit Sub
        End If
        If (((spis2 = "miasta" And miastaWczyt = 0) Or (spis2 = "town" And townWczyt = 0)) Or (spis2 = "towns" And townsWczyt = 0)) Then
            Beep()
            Exit Sub
        End If

        '.....usnięcie Wrocławia, Krakowa heb Warszawy nie jest właściwe
        If (txtMiasto.Text = "Wrocław" Or txtMiasto.Text = "Kraków" Or txtMiasto.Text = "Warszawa") Then
            MsgBox("Nie można usunąć miast, użytych w spisie Demo", vbExclamation, "Spis Demo danych horoskopowych")
            Exit Sub
        End If

        '.....link z cyfrą wskazującą numer rekordu
        If spis2 = "miasta" Then
            ' Takes the last 7 characters of the item text and drops the final one, e.g. "Opole
            ' [123]" gives "e [123".
            num = Mid(Microsoft.VisualBasic.Right(cboMiasta.Text, 7), 1, 6)
        ElseIf spis2 = "town" Then
            num = Mid(Microsoft.VisualBasic.Right(cboTown.Text, 7), 1, 6)
        ElseIf spis2 = "towns" Then
            num = Mid(Microsoft.VisualBasic.Right(cboTowns.Text, 7), 1, 6)
        End If
sk_usa2:
        ' Strips leading characters until the text starts with "[", e.g. "e [123" becomes "[123".
        If Microsoft.VisualBasic.Left(num, 1) <> "[" Then
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
            GoTo sk_usa2
        End If

        '.....chciała się dobrać ?....
        If spis2 = "miasta" Then
            ' The name is the item text minus the bracketed number and the space before it, e.g.
            ' 11 - 4 - 2 = 5 characters gives "Opole".
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Microsoft.VisualBasic.Left(cboMiasta.Text, Len(cboMiasta.Text) - Len(num) - 2) & " ze spisu ?", vbYesNo + vbQuestion, "Usuwanie miejscowości ze spisu miast polskich")
        ElseIf spis2 = "town" Then
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Microsoft.VisualBasic.Left(cboTown.Text, Len(cboTown.Text) - Len(num) - 2) & " ?", vbYesNo + vbQuestion, "Usuwanie miejscowości ze spisu miast i państw zagranicznych")
        ElseIf spis2 = "towns" Then
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Microsoft.VisualBasic.Left(cboTowns.Text, Len(cboTowns.Text) - Len(num) - 2) & " ?", vbYesNo + vbQuestion, "Usuwanie miejscowości ze spisu państw i miast zagranicznych")
        Else
            MsgBox("Aby usunąć miejscowość " & Trim(txtMiasto.Text) & " musisz wybrać je ze spisu miast polskich lub zagranicznych", vbExclamation, "Usuwanie miejscowości ze spisu miast")
            Exit Sub
        End If

        '.....OK
        Dim nazwaMiasta = ""
        ' Only the "miasta" branch below rewrites a file; for the foreign lists, a Yes answer only
        ' toggles the wait cursor.
        If result = vbYes Then
            Cursor = Cursors.WaitCursor

            Dim roboczy As Short = CByte(FreeFile())
            Dim recordCount As Short
            '....jest OK, powstrzymamy na razie
            ObecnyRecord = CShort(Microsoft.VisualBasic.Right(num, Len(num) - 1))
            If spis2 = "miasta" Then nazwaMiasta = Microsoft.VisualBasic.Left(cboMiasta.Text, Len(cboMiasta.Text) - Len(num) - 2)
            '...zapis obecnego rekordu _________________________________________________
            If spis2 = "miasta" Then
                ' recordCount is set only for "miasta", which is the only case that uses it.
                recordCount = CShort(FileLen(Application.StartupPath & "\Miasta.dat") / 35)
                FileOpen(roboczy, Application.StartupPath & "\Roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            End If
            Dim sourceIndex As Short = 1
            Dim destIndex As Short = 1
            If spis2 = "miasta" Then
                FileGet(miastaNum, objM, ObecnyRecord)
                Miasta = objM
                ' Copies every record except ObecnyRecord, so destIndex ends one below sourceIndex
                ' once the deleted record is passed.
                While sourceIndex <= recordCount
                    If sourceIndex <> ObecnyRecord Then
                        'usunięcie zapisu numerów_______________________________________________
                        FileGet(miastaNum, objM, sourceIndex)
                        Miasta = objM
                        ' Records after the deleted one move down one slot. odkodujMiasto runs
                        ' with bkod set to the old zero-based position and kodujMiasto with the
                        ' new one; e.g. deleting record 3 moves record 5 from bkod 4 to bkod 3.
                        If sourceIndex > ObecnyRecord Then
                            bkod = sourceIndex - 1
                            odkodujMiasto()
                            bkod = destIndex - 1
                            kodujMiasto()
                        End If
                        Dim rekord As MiastaInfo

                        rekord.miasto = Miasta.miasto
                        rekord.stopnieDlug = Miasta.stopnieDlug
                        rekord.minutyDlug = Miasta.minutyDlug
                        rekord.stopnieSzer = Miasta.stopnieSzer
                        rekord.minutySzer = Miasta.minutySzer
                        rekord.tablica = Miasta.tablica

                        FilePut(roboczy, rekord, destIndex)
                        destIndex = destIndex + 1
                    End If
                    sourceIndex = sourceIndex + 1
                End While
                ' The source must be closed before Miasta.dat can be renamed.
                FileClose(miastaNum)

                ' Keeps exactly one backup: any earlier Miasta.old is removed before the current
                ' file takes its name.
                If File.Exists(Application.StartupPath & "\Miasta.old") Then Kill(Application.StartupPath & "\Miasta.old")
                Rename(Application.StartupPath & "\Miasta.dat", Application.StartupPath & "\Miasta.old")
                ' Roboczy.dat is closed only now, so its writes are complete before it becomes the
                ' new Miasta.dat.
                FileClose(roboczy)
                Rename(Application.StartupPath & "\Roboczy.dat", Application.StartupPath & "\Miasta.dat")

                '....... close
                MsgBox("Miejscowość " & nazwaMiasta & " została usunięta z pliku miasta.dat", 64, "Usunięcie miejscowości ze spisu miast polskich")
                ' LastRecord is refreshed from the new file size, one record fewer than before.
                LastRecord = CShort(FileLen(Application.StartupPath & "\Miasta.dat") / 35)

                ' Reopens the shared file number so later reads see the shortened file.
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)

                ' The in-memory list is rebuilt and the combo cleared and reloaded, so item
                ' numbers match the renumbered records.
                tranSpis = 1
                TransformujMiasta()
                cboMiasta.Items.Clear()
                miastaWczyt = 2
                WczytSpisMiast()
            End If

            Cursor = Cursors.Default
        End If
        OkreslStan()
    End Sub

    Private Sub cmdWprowadzDane_Click(sender As Object, e As EventArgs) Handles cmdWprowadzDane.Click
        ' Entries named "Projekt" or "Kontakt", or names starting with "Kontakt", skip the check
        ' that place, zone and coordinates are all filled.
        If nieradixc <> "Projekt" And nieradixc <> "Kontakt" And
            Microsoft.VisualBasic.Left(txtImie.Text, 7) <> "Kontakt" Then

            If (cboDomy.Text = "") Or (txtStrefa.Text = "") Or
            (txtMiasto.Text = "") Or (txtPanstwo.Text = "") Or
            (txtDlugStopien.Text = "") Or (txtDlugMinuty.Text = "") Or (txtWE.Text = "") Or (txtSzerStopien.Text = "") Or
            (txtSzerMinuty.Text = "") Or (txtNS.Text = "") Then

                MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", vbExclamation + vbOKOnly, "Wprowadzanie danych do pamięci z formularza danych")
                Exit Sub
            End If

        End If
        ' Secondary or tertiary progression records must carry their computed progression time in
        ' the comment box, or they are rejected.
        If txtKomentarz.Text = vbNullString And (Microsoft.VisualBasic.Left(txtImie.Text, 20) = "Progresje sekundarne" Or Microsoft.VisualBasic.Left(txtImie.Text, 19) = "Progresje tercjarne") Then
            MsgBox("Błąd zapisu danych progresywnych, brak przeliczonego czasu progresji, usuń rekord", vbExclamation + vbOKOnly, "Wprowadzanie danych do pamięci z formularza danych")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        nieradix = nieradixc
        ' spb chooses the source: 0 commits the form with wprowadz, 1 redraws the current-list
        ' entry with blokPamA set only for the call.
        If spb = 0 Then
            wprowadz()
        ElseIf spb = 1 Then
            blokPamA = True
            wykreslbiezacy()
            blokPamA = False
        End If
        ' Memory C is used whenever neither A nor B is checked.
        If optPamiecA.Checked Then              '.....Pamięć A
            txtPamiecA.Text = "  " & Trim(spis)
            pamiecA()
        ElseIf optPamiecB.Checked Then              '.....Pamięc B
            txtPamiecB.Text = "  " & Trim(spis)
            pamiecB()
        Else
            txtPamiecC.Text = "  " & Trim(spis)
            pamiecC()
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub optPolskie_CheckedChanged(sender As Object, e As EventArgs) Handles optPolskie.CheckedChanged
        ' Reacts only when ojciec is "dane" or empty, so changes made while the form serves
        ' another caller are ignored.
        If ojciec <> "dane" And ojciec <> vbNullString Then
            Return
        End If
        ' In the current-list mode the city type cannot change, so the button is unchecked at
        ' once.
        If spb = 1 Then
            optPolskie.Checked = False
            Exit Sub
        End If
        If optPolskie.Checked Then         '.....miasto polskie
            schowajMiasto()
            cboTown.Visible = False
            cboTowns.Visible = False
            cboMiasta.Visible = True
            ' The selected button takes the wybraneMiasta colour and the other is reset to the
            ' standard OLE system colour.
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            ' With lw "r" and aw "l" the form is only shown and no control gets focus.
            If lw = "r" And aw = "l" Then
                Show()
                Exit Sub
            End If
            ' The Polish combo gets focus only when cityWczyt(1) is above 3, otherwise the manual
            ' town box does if enabled.
            If cityWczyt(1) > 3 Then
                cboMiasta.Focus()
            ElseIf txtMiasto.Enabled = True Then
                txtMiasto.Focus()
            End If
        End If
    End Sub

    Private Sub optZagraniczne_CheckedChanged(sender As Object, e As EventArgs) Handles optZagraniczne.CheckedChanged
        If ojciec <> "dane" And ojciec <> vbNullString Then
            Return
        End If
        If spb = 1 Then
            optZagraniczne.Checked = False
            Exit Sub
        End If
        If optZagraniczne.Checked Then     '.....miasto zagraniczne
            schowajMiasto()
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            If lw = "r" And aw = "l" Then
                Show()
                Exit Sub
            End If
            ' cboTown gets focus unless cityWczyt(1) is 2 or 6, then cboTowns unless it is 0 or 4,
            ' with the town text box as the last choice; each target must be enabled.
            If cityWczyt(1) <> 2 And cityWczyt(1) <> 6 And cboTown.Enabled = True Then
                cboTown.Focus()
            ElseIf cityWczyt(1) <> 0 And cityWczyt(1) <> 4 And cboTowns.Enabled = True Then
                cboTowns.Focus()
            ElseIf txtMiasto.Enabled = True Then
                txtMiasto.Focus()
            End If
        End If
    End Sub

End Class
