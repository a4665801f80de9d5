' Confirms the operation chosen in korekta for panes A and B, each bound to a random-access file
' of 270-byte person records under osoby\ through BazaANum and BazaBNum. Values 1 to 4 act on
' records: correction rewrites one record in place, copy appends marked records to the other list
' after a duplicate scan, delete rebuilds the list through roboczy.dat without them, and move runs
' copy then delete. Correction and delete can carry the change into zbiorczy.dat, with byl telling
' whether a master record was touched. Values 5 to 7 rename, create or delete a list and keep
' spisTemat, both combo boxes and Spisy.txt in step.
Partial Public Class frmBazy
    Inherits Form

    ''' <summary>
    ''' Confirms the operation chosen in korekta on the active pane's list and keeps the master list
    ''' zbiorczy in step where the user agrees. It then reloads the affected views.
    ''' </summary>
    Private Sub cmdPotwierdz_Click(sender As Object, e As EventArgs) Handles cmdPotwierdz.Click

        ' The record loops use Short counters, so they cover at most 32767 records.
        Dim licznik, i As Short
        ' OsobyKorekta holds a snapshot of one record, the values that the duplicate and
        ' master-list searches compare against, while Osoby is overwritten by each record read
        ' from disk.
        Dim OsobyKorekta As OsobyInfo
        ' OsobyKopia is the record written to roboczy.dat when a list is rebuilt, so the kept
        ' record is written from a copy that later reads into Osoby cannot disturb.
        Dim OsobyKopia As OsobyInfo
        ' File number for zbiorczy.dat when neither pane shows it. Being local, it is 0 at the
        ' start of each call, so the first open takes a number from FreeFile.
        Dim FileOsoby As Byte
        ' LRetekset works as a state flag. 0 means nothing done yet, 1 means the active list was
        ' written or lost records, 2 means a master record matched in the current scan, and 3
        ' means the target already held the record during a copy.
        Dim LRetekset As Byte = 0
        ' Index of the record in the active pane during copy and delete, and the row counter when
        ' a pane is rebuilt; as a Short it shares the 32767 limit of the other counters.
        Dim x As Short
        ' Holds the answer of the latest question. In a move the copy step's answer is still here
        ' when the delete step runs, because no new question is asked for korekta 4.
        Dim MessageReply As Integer
        ' Name shown in the result messages. It is set by correction, by copy for each record
        ' handled, and by the master delete for each master record dropped, so it holds the last
        ' one.
        Dim imie_nazwisko As String

        ' korekta selects the operation. 1 is correct, 2 is copy, 3 is delete, 4 is move (copy
        ' then delete), 5 is rename list, 6 is create list and 7 is delete list.
        If korekta = 0 Then
            ' Nothing is opened or written when no operation is chosen, so this check comes before
            ' any file access.
            MsgBox("Nie wybrano żadnej operacji na rekordach i spisach, którą należałoby potwierdzić",
                MsgBoxStyle.Exclamation, "Operacje na rekordach i spisach tematycznych")
            ' Leaves at once; the panes keep whatever state they had.
            Exit Sub
        End If
        ' Any operation is refused while the list named in Spisy.txt, or either chosen list, is
        ' Demo.
        If spistemat(0) = "Demo" Or cboSpisA.Text = "Demo" Or cboSpisB.Text = "Demo" Then
            ' VB names are not case sensitive, so spistemat here is the same array as spisTemat
            ' used below, where index 0 holds the name read from Spisy.txt.
            MsgBox("W wersji demonstracyjnej na spisie tematycznym Demo nie można wykonywać żadnych operacji",
            MsgBoxStyle.Exclamation, "Operacje na rekordach i spisach tematycznych")
            ' The refusal comes before any record or list file is touched.
            Exit Sub
        End If


        ' Record operations take this branch; list operations 5 to 7 take the ElseIf at the end,
        ' and both paths fall through to the final recount of LastRecordA and LastRecordB.
        If korekta < 5 Then
            ' Reset here because the flag steers both the skip logic in the copy loop and the
            ' final result messages.
            LRetekset = 0

            ' If neither option is checked, LR keeps whatever value it had from an earlier call.
            If optSpisA.Checked = True Then
                ' LR holds the marked-record count of the pane whose option is checked. 1 selects
                ' the single-record path.
                LR = LRA
            ElseIf optSpisB.Checked = True Then
                LR = LRB
            End If

            ' If a range is set in numOd and numDo but only one record is marked, the range was
            ' never applied with Zaznacz.
            If korekta > 1 And korekta < 5 And numOd.Value <> numDo.Value And LR = 1 Then
                ' The range in numOd and numDo only takes effect through Zaznacz, so leaving here
                ' keeps the operation from running on the single record when a group was meant.
                MsgBox("Jeżeli chcesz wybrać grupę rekordów, musisz kliknąć przycisk Zaznacz",
                MsgBoxStyle.Exclamation, "Wybieranie rekordów w spisie")
                Exit Sub
            End If
            ' Copy, delete and move need at least one marked record. Correction works on the shown
            ' record instead.
            If korekta > 1 And korekta < 5 And LR = 0 Then
                ' Without this check the copy and delete loops would find no marked record and
                ' report success with a count of 0.
                MsgBox("Musisz wybrać przynajmniej jeden rekord spisu",
                MsgBoxStyle.Exclamation, "wybieranie rekordów w spisie")
                Exit Sub
            End If


            'KOREKTA DANYCH HOROSKOPOWYCH
            If korekta = 1 Then
                ' The question names the person from the text boxes, so it already shows the
                ' edited name rather than the stored one.
                If optSpisA.Checked = True Then
                    MessageReply = MsgBox("Czy na pewno chcesz skorygować dane horoskopowe" & vbCrLf &
                    Trim(txtImieA.Text) & " " & Trim(txtNazwiskoA.Text) & " w spisie """ & spisA & """ ?",
                     MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Korekta danych horoskopowych")
                Else
                    MessageReply = MsgBox("Czy na pewno chcesz skorygować dane horoskopowe" & vbCrLf &
                    Trim(txtImieB.Text) & " " & Trim(txtNazwiskoB.Text) & " w spisie """ & spisB & """ ?",
                     MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Korekta danych horoskopowych")
                End If

                ' MsgBox returns the pressed button, and vbYes matches its Yes value; any other
                ' answer goes to the Else at the end of this block.
                If MessageReply = vbYes Then
                    If optSpisA.Checked = True Then
                        ' The record number text is converted implicitly to a number. A value of 0
                        ' skips the read, and Osoby keeps whatever record was last loaded into it.
                        CurrentRecordA = txtRecordA.Text
                        If CurrentRecordA > 0 Then
                            ' FileGet reads record CurrentRecordA into objO, and the assignment
                            ' copies it into Osoby, the structure that the rest of the method
                            ' edits and writes.
                            FileGet(BazaANum, objO, CurrentRecordA)
                            Osoby = objO
                        End If
                    Else
                        CurrentRecordB = txtRecordB.Text
                        If CurrentRecordB > 0 Then
                            FileGet(BazaBNum, objO, CurrentRecordB)
                            Osoby = objO
                        End If
                    End If

                    ' The snapshot must be taken before the text boxes overwrite Osoby, because
                    ' the master list is searched for the old values, not the edited ones.
                    OsobyKorekta.nazwisko = Osoby.nazwisko
                    OsobyKorekta.imie = Osoby.imie
                    OsobyKorekta.plec = Osoby.plec
                    OsobyKorekta.dzienur = Osoby.dzienur
                    OsobyKorekta.miesiacur = Osoby.miesiacur
                    OsobyKorekta.rokur = Osoby.rokur
                    OsobyKorekta.godzinaur = Osoby.godzinaur
                    OsobyKorekta.minutyur = Osoby.minutyur
                    OsobyKorekta.sekundyur = Osoby.sekundyur
                    OsobyKorekta.miasto = Osoby.miasto
                    OsobyKorekta.panstwo = Osoby.panstwo
                    OsobyKorekta.stopnieDlug = Osoby.stopnieDlug
                    OsobyKorekta.minutyDlug = Osoby.minutyDlug
                    OsobyKorekta.dlugGeog = Osoby.dlugGeog
                    OsobyKorekta.stopnieSzer = Osoby.stopnieSzer
                    OsobyKorekta.minutySzer = Osoby.minutySzer
                    OsobyKorekta.szerGeog = Osoby.szerGeog
                    OsobyKorekta.strefa = Osoby.strefa
                    ' The comment flag is copied now and replaced at the write below, so the
                    ' master-list copy gets the new flag while the match test, which ignores
                    ' koment, is unaffected.
                    OsobyKorekta.koment = Osoby.koment
                    ' Kept for the confirmation and result messages shown later.
                    imie_nazwisko = Trim(OsobyKorekta.imie) & (" ") & (Trim(OsobyKorekta.nazwisko))

                    If optSpisA.Checked = True Then
                        ' Only these five fields come from the text boxes; birth date and time,
                        ' coordinates, zone and the chart fields stay as they were read from the
                        ' file.
                        Osoby.imie = txtImieA.Text
                        Osoby.nazwisko = txtNazwiskoA.Text
                        Osoby.plec = txtPlecA.Text
                        Osoby.miasto = txtMiastoA.Text
                        Osoby.panstwo = txtPanstwoA.Text
                    Else
                        'mam zamiar edytowac tylko dla danej osoby wiec musze podstawic wartosci
                        'ktore zostana przepisanie do rekordu dla kazdej osoby
                        Osoby.imie = txtImieB.Text
                        Osoby.nazwisko = txtNazwiskoB.Text
                        Osoby.plec = txtPlecB.Text
                        Osoby.miasto = txtMiastoB.Text
                        Osoby.panstwo = txtPanstwoB.Text
                    End If

                    ' zapisanie komentarza horoskopu
                    If optSpisA.Checked = True Then
                        ' An empty comment box sets the flag to "n" and leaves any existing
                        ' comment file on disk untouched.
                        If txtKomentarzA.Text <> "" Then
                            ' The file name is built from the edited name and city together with
                            ' the birth date and time, so it follows the values just taken from
                            ' the text boxes.
                            kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & (" ") &
                                Trim(Osoby.imie) & (" ") & Osoby.dzienur & ("-") & Osoby.miesiacur & ("-") & Trim(Osoby.rokur) & (" ") &
                                Osoby.godzinaur & ("-") & Osoby.minutyur & ("-") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto)
                            ' Called with kom already holding the full path; the file test that
                            ' follows uses kom as it stands after this call.
                            SprawdzKom()
                            ' In pane A the comment is written only to a file that already exists;
                            ' otherwise Osoby.koment keeps the value read from the record.
                            If System.IO.File.Exists(kom) Then
                                FileNum = FreeFile()
                                ' Output mode replaces the file's contents with the text box.
                                FileOpen(FileNum, kom, OpenMode.Output)
                                PrintLine(FileNum, txtKomentarzA.Text)
                                ' "t" marks a record that has a comment file, and "n" one without.
                                Osoby.koment = "t"
                                FileClose(FileNum)
                                FileNum = 0
                            End If
                        Else
                            Osoby.koment = "n"
                        End If

                        ' Copied into the snapshot so the master-list record receives the same
                        ' flag at the write further on.
                        OsobyKorekta.koment = Osoby.koment
                        ' The corrected record is written back at its own position, so record
                        ' numbers do not change.
                        FilePut(BazaANum, Osoby, CurrentRecordA)
                        ' Remembered so the same record is shown again after the reload.
                        ObecnyRecordA = CurrentRecordA
                        ' Value 1 later chooses the result message that names the active list.
                        LRetekset = 1
                    Else
                        ' Repeats the option test inside the Else, so nothing is written if
                        ' neither option is checked.
                        If optSpisB.Checked = True Then
                            If txtKomentarzB.Text <> "" Then
                                kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & (" ") &
                                    Trim(Osoby.imie) & (" ") & Osoby.dzienur & ("-") & Osoby.miesiacur & ("-") & Trim(Osoby.rokur) & (" ") &
                                    Osoby.godzinaur & ("-") & Osoby.minutyur & ("-") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto)
                                SprawdzKom()
                                ' Pane B has no existence check: Output mode creates the comment
                                ' file if it is missing or replaces its contents if present.
                                FileNum = FreeFile()
                                FileOpen(FileNum, kom, OpenMode.Output)
                                PrintLine(FileNum, txtKomentarzB.Text)
                                Osoby.koment = "t"
                                FileClose(FileNum)
                                FileNum = 0
                            Else
                                Osoby.koment = "n"
                            End If

                            ' Same role as in pane A: the new flag travels with the snapshot to
                            ' the master record.
                            OsobyKorekta.koment = Osoby.koment
                            FilePut(BazaBNum, Osoby, CurrentRecordB)
                            ObecnyRecordB = CurrentRecordB
                            ' Marks that the list in pane B was written, for the result message.
                            LRetekset = 1
                        End If
                    End If
                    ' zapis w spisie zbiorczym
                    If (optSpisA.Checked = True And Not LCase(spisA) = "zbiorczy") _
                            Or (optSpisB.Checked = True And Not LCase(spisB) = "zbiorczy") Then

                        ' Records are 270 bytes each, so the count is the file length divided by
                        ' 270. For example, 2700 bytes give 10 records.
                        OstatniRecord = FileLen(Application.StartupPath & "\osoby\zbiorczy.dat") / 270

                        ' Both branches ask the same question, built from the old name held in the
                        ' snapshot, since the master list still holds the old values.
                        If optSpisA.Checked = True Then
                            MessageReply = MsgBox("Czy chcesz skorygować dane horoskopowe" & vbCrLf &
                            Trim(OsobyKorekta.imie) & " " & Trim(OsobyKorekta.nazwisko) & " również w spisie zbiorczym ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Korekta danych horoskopowych")
                        Else
                            MessageReply = MsgBox("Czy chcesz skorygować dane horoskopowe" & vbCrLf &
                            Trim(OsobyKorekta.imie) & " " & Trim(OsobyKorekta.nazwisko) & " również w spisie zbiorczym ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Korekta danych horoskopowych")
                        End If

                        ' Declining here leaves the active list already corrected and zbiorczy.dat
                        ' unchanged.
                        If MessageReply = vbYes Then

                            ' With FileOsoby at 0 a new number is taken; otherwise the number
                            ' still open is closed and reused for the new open.
                            If FileOsoby = 0 Then
                                FileOsoby = FreeFile()
                            Else
                                FileClose(FileOsoby)
                            End If
                            ' Shared access lets this open succeed even while a pane holds
                            ' zbiorczy.dat open, and the record length of 270 matches every list
                            ' file.
                            FileOpen(FileOsoby, Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, OpenAccess.ReadWrite,
                                    OpenShare.Shared, 270)

                            ' Only the first matching master record is updated, and any later
                            ' identical records keep their old values.
                            For i = 1 To OstatniRecord
                                ' Each master record is read through FileOsoby, even when a pane
                                ' shows the master list; only the write below switches handles.
                                FileGet(FileOsoby, objO, i)
                                Osoby = objO

                                ' Records are matched on identity, place and zone fields only. The
                                ' comment flag and chart fields play no part.
                                If OsobyKorekta.nazwisko = Osoby.nazwisko And OsobyKorekta.imie = Osoby.imie And OsobyKorekta.plec = Osoby.plec _
                                     And OsobyKorekta.dzienur = Osoby.dzienur And OsobyKorekta.miesiacur = Osoby.miesiacur And OsobyKorekta.rokur = Osoby.rokur _
                                     And OsobyKorekta.godzinaur = Osoby.godzinaur And OsobyKorekta.minutyur = Osoby.minutyur _
                                     And OsobyKorekta.sekundyur = Osoby.sekundyur And OsobyKorekta.miasto = Osoby.miasto _
                                     And OsobyKorekta.panstwo = Osoby.panstwo And OsobyKorekta.stopnieDlug = Osoby.stopnieDlug _
                                     And OsobyKorekta.minutyDlug = Osoby.minutyDlug And OsobyKorekta.dlugGeog = Osoby.dlugGeog _
                                     And OsobyKorekta.stopnieSzer = Osoby.stopnieSzer And OsobyKorekta.minutySzer = Osoby.minutySzer _
                                     And OsobyKorekta.szerGeog = Osoby.szerGeog And OsobyKorekta.strefa = Osoby.strefa Then

                                    ' The master record gets the same five edited fields as the
                                    ' list record, taken again from the text boxes of the active
                                    ' pane.
                                    If optSpisA.Checked = True Then
                                        Osoby.nazwisko = txtNazwiskoA.Text
                                        Osoby.imie = txtImieA.Text
                                        Osoby.plec = txtPlecA.Text
                                        Osoby.miasto = txtMiastoA.Text
                                        Osoby.panstwo = txtPanstwoA.Text
                                    ElseIf optSpisB.Checked = True Then
                                        Osoby.nazwisko = txtNazwiskoB.Text
                                        Osoby.imie = txtImieB.Text
                                        Osoby.plec = txtPlecB.Text
                                        Osoby.miasto = txtMiastoB.Text
                                        Osoby.panstwo = txtPanstwoB.Text
                                    End If

                                    ' The master copy gets the same comment flag that was just
                                    ' written to the list record.
                                    Osoby.koment = OsobyKorekta.koment

                                    ' If the master list is open in the other pane, the write goes
                                    ' through that pane's handle so the shown file receives it.
                                    If LCase(spisA) = "zbiorczy" Then
                                        FilePut(BazaANum, Osoby, i)
                                    ElseIf LCase(spisB) = "zbiorczy" Then
                                        FilePut(BazaBNum, Osoby, i)
                                    Else
                                        FilePut(FileOsoby, Osoby, i)
                                    End If

                                    ' byl tells the later code to reload a pane showing the master
                                    ' list and to mention it in the message.
                                    byl = True

                                    ' Leaving at the first match keeps the later identical master
                                    ' records as they were.
                                    Exit For
                                End If

                            Next


                            ' Closed and set back to 0 so the delete step, if it runs in a later
                            ' call, takes a fresh number.
                            FileClose(FileOsoby)
                            FileOsoby = 0
                        End If

                    End If
                Else
                    ' Declining leaves the files untouched and returns the panes to browsing.
                    przywrocPrzegladanie()
                    ' Declining the correction resets any marked group as well as the view, and
                    ' nothing else in the method runs.
                    zerujGrupe()
                    Exit Sub
                End If
            End If


            ' KOPIOWANIE RECORDU
            If korekta = 2 Or korekta = 4 Then

                ' LR of 1 asks about the person named in the active pane's text boxes; larger
                ' counts ask about the marked group without names.
                If LR = 1 Then
                    'operacja dotyczy jednego wybranego rekordu 
                    If korekta = 2 And optSpisA.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przekopiować dane horoskopowe" & vbCrLf &
                        Trim(txtImieA.Text) & " " & Trim(txtNazwiskoA.Text) & " ze spisu """ & spisA & """ do spisu """ & spisB & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Kopiowanie danych horoskopowych")
                    ElseIf korekta = 2 And optSpisB.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przekopiować dane horoskopowe" & vbCrLf &
                        Trim(txtImieB.Text) & " " & Trim(txtNazwiskoB.Text) & " ze spisu """ & spisB & """ do spisu """ & spisA & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Kopiowanie danych horoskopowych")
                    ElseIf korekta = 4 And optSpisA.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przenieść dane horoskopowe" & vbCrLf &
                        Trim(txtImieA.Text) & " " & Trim(txtNazwiskoA.Text) & " ze spisu """ & spisA & """ do spisu """ & spisB & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Przenoszenie danych horoskopowych")
                    ElseIf korekta = 4 And optSpisB.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przenieść dane horoskopowe" & vbCrLf &
                        Trim(txtImieB.Text) & " " & Trim(txtNazwiskoB.Text) & " ze spisu """ & spisB & """ do spisu """ & spisA & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Przenoszenie danych horoskopowych")
                    End If
                Else
                    ' jk counts the selected records that the target already holds.
                    jk = 0
                    ' jk was set to 0 just above, so the group messages later report duplicates
                    ' found in this run only.
                    If korekta = 2 And optSpisA.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przekopiować wybrane dane horoskopowe ze spisu """ & spisA & """ do spisu """ & spisB & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Kopiowanie danych horoskopowych")
                    ElseIf korekta = 2 And optSpisB.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przekopiować wybrane dane horoskopowe ze spisu """ & spisB & """ do spisu """ & spisA & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Kopiowanie danych horoskopowych")
                    ElseIf korekta = 4 And optSpisA.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przenieść wybrane dane horoskopowe ze spisu """ & spisA & """ do spisu """ & spisB & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Przenoszenie danych horoskopowych")
                    ElseIf korekta = 4 And optSpisB.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz przenieść wybrane dane horoskopowe ze spisu """ & spisB & """ do spisu """ & spisA & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Przenoszenie danych horoskopowych")
                    End If
                End If


                ' On Yes the range and the target count are set per pane; on No the view is reset
                ' and the method ends.
                If MessageReply = vbYes Then
                    If optSpisA.Checked = True Then
                        ' One marked record limits the range to the current record. Otherwise the
                        ' whole list is walked and filtered by wyborA.
                        If LRA = 1 Then
                            ' Even on the one-record path the loop still checks wyborA for this
                            ' record, so it is copied only if it is marked.
                            ObecnyRecord = CurrentRecordA
                            KoncowyRecord = CurrentRecordA
                        Else
                            ObecnyRecord = 1
                            KoncowyRecord = LastRecordA
                        End If

                        ' The target's record count bounds the duplicate scan.
                        OstatniRecord = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                        ' The target list name, used in the duplicate message.
                        wyraz0 = spisB

                    ElseIf optSpisB.Checked = True Then
                        If LRB = 1 Then
                            ObecnyRecord = CurrentRecordB
                            KoncowyRecord = CurrentRecordB
                        Else
                            ObecnyRecord = 1
                            KoncowyRecord = LastRecordB
                        End If

                        OstatniRecord = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                        wyraz0 = spisA
                    End If
                    ' Counts the records appended in this copy.
                    licznik = 0

                    ' Each marked record in the range is handled in turn; unmarked ones are
                    ' skipped through akcja.
                    For x = ObecnyRecord To KoncowyRecord
                        ' akcja is cleared for each index so an earlier marked record does not
                        ' carry over.
                        akcja = False

                        If optSpisA.Checked = True Then
                            If wyborA(x) = True Then
                                FileGet(BazaANum, objO, x)
                                Osoby = objO
                                akcja = True
                            End If
                        ElseIf optSpisB.Checked = True Then
                            If wyborB(x) = True Then
                                FileGet(BazaBNum, objO, x)
                                Osoby = objO
                                akcja = True
                            End If
                        End If


                        If akcja = True Then

                            ' The snapshot keeps the source values for the duplicate test, because
                            ' Osoby is reused for each target record read.
                            OsobyKorekta.nazwisko = Osoby.nazwisko
                            OsobyKorekta.imie = Osoby.imie
                            OsobyKorekta.plec = Osoby.plec
                            OsobyKorekta.dzienur = Osoby.dzienur
                            OsobyKorekta.miesiacur = Osoby.miesiacur
                            OsobyKorekta.rokur = Osoby.rokur
                            OsobyKorekta.godzinaur = Osoby.godzinaur
                            OsobyKorekta.minutyur = Osoby.minutyur
                            OsobyKorekta.sekundyur = Osoby.sekundyur
                            OsobyKorekta.miasto = Osoby.miasto
                            OsobyKorekta.panstwo = Osoby.panstwo
                            OsobyKorekta.stopnieDlug = Osoby.stopnieDlug
                            OsobyKorekta.minutyDlug = Osoby.minutyDlug
                            OsobyKorekta.dlugGeog = Osoby.dlugGeog
                            OsobyKorekta.stopnieSzer = Osoby.stopnieSzer
                            OsobyKorekta.minutySzer = Osoby.minutySzer
                            OsobyKorekta.szerGeog = Osoby.szerGeog
                            OsobyKorekta.strefa = Osoby.strefa
                            OsobyKorekta.koment = Osoby.koment
                            imie_nazwisko = Trim(OsobyKorekta.imie) & (" ") & (Trim(OsobyKorekta.nazwisko))

                            ' The whole target list is scanned, so copying cost grows with the
                            ' size of the target.
                            For i = 1 To OstatniRecord

                                ' The duplicate scan reads the other pane's list, which is the
                                ' copy target.
                                If optSpisA.Checked = True Then
                                    FileGet(BazaBNum, objO, i)
                                    Osoby = objO
                                ElseIf optSpisB.Checked = True Then
                                    FileGet(BazaANum, objO, i)
                                    Osoby = objO
                                End If


                                ' Same eighteen-field identity test as the correction. The comment
                                ' flag and chart fields are left out, so a record differing only
                                ' there still counts as already present.
                                If OsobyKorekta.nazwisko = Osoby.nazwisko And OsobyKorekta.imie = Osoby.imie And OsobyKorekta.plec = Osoby.plec _
                                        And OsobyKorekta.dzienur = Osoby.dzienur And OsobyKorekta.miesiacur = Osoby.miesiacur And OsobyKorekta.rokur = Osoby.rokur _
                                        And OsobyKorekta.godzinaur = Osoby.godzinaur And OsobyKorekta.minutyur = Osoby.minutyur _
                                        And OsobyKorekta.sekundyur = Osoby.sekundyur And OsobyKorekta.miasto = Osoby.miasto _
                                        And OsobyKorekta.panstwo = Osoby.panstwo And OsobyKorekta.stopnieDlug = Osoby.stopnieDlug _
                                        And OsobyKorekta.minutyDlug = Osoby.minutyDlug And OsobyKorekta.dlugGeog = Osoby.dlugGeog _
                                        And OsobyKorekta.stopnieSzer = Osoby.stopnieSzer And OsobyKorekta.minutySzer = Osoby.minutySzer _
                                        And OsobyKorekta.szerGeog = Osoby.szerGeog And OsobyKorekta.strefa = Osoby.strefa Then

                                    ' A single duplicate ends the whole operation, so a move of
                                    ' that record deletes nothing from the source.
                                    If LR = 1 Then
                                        MsgBox("Dane horoskopowe " & imie_nazwisko & " są już zapisane w spisie " & wyraz0,
                                        MsgBoxStyle.Exclamation, "Kopiowanie danych horoskopowych")
                                        ' Value 3 marks this record as a duplicate for the test
                                        ' after the scan.
                                        LRetekset = 3
                                        Exit For
                                    Else
                                        ' In group mode a duplicate is skipped and counted in jk,
                                        ' and the remaining selected records are still copied.
                                        jk = jk + 1
                                        LRetekset = 3
                                        ' The group path also stops the scan at the first
                                        ' duplicate, since one match is enough to skip the record.
                                        Exit For
                                    End If
                                End If
                            Next

                            ' The flag is cleared so the next selected record starts clean.
                            If LRetekset = 3 Then
                                ' Cleared so the next marked record is judged on its own scan.
                                LRetekset = 0
                                ' In single-record mode the method ends here, before the delete
                                ' step, so a move of that record removes nothing from the source.
                                If LR = 1 Then
                                    przywrocPrzegladanie()
                                    zerujGrupe()
                                    Exit Sub
                                End If
                            Else

                                ' Reached only when no duplicate was found for record x.
                                If optSpisA.Checked = True Then
                                    ' The counter is raised before the write, so the record is
                                    ' appended one past the current end of the target.
                                    LastRecordB = LastRecordB + 1
                                    ' Osoby was overwritten by the target records during the
                                    ' duplicate scan, so the source record x is read again before
                                    ' it is appended.
                                    FileGet(BazaANum, objO, x)
                                    Osoby = objO
                                    ' Writing one position past the end extends the target file by
                                    ' one 270-byte record. For example, a target of 10 records
                                    ' gets the copy as record 11.
                                    FilePut(BazaBNum, Osoby, LastRecordB)

                                    licznik = licznik + 1
                                    ' The new grid row is numbered with its record position, the
                                    ' same number shown in brackets in the tool strip item.
                                    dgvSpisB.Rows.Add(LastRecordB,
                                                      Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                                      Trim(Osoby.plec),
                                                      Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                                      Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                                      Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                                    ' A field whose first character is code 0 is treated as empty
                                    ' before building the tool strip label.
                                    If Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = Nothing
                                    ' Asc of a string that begins with code 0 gives 0, which marks
                                    ' a name field holding no readable text.
                                    If Asc(Osoby.imie) = 0 Then Osoby.imie = Nothing
                                    ' The tool strip item reads surname, name, day.month.year,
                                    ' hour:minute:second, city and the record number in brackets.
                                    ToolStripSpisB.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                             Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                             Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                             ("[") & Trim(LastRecordB.ToString) & ("]"))


                                ElseIf optSpisB.Checked = True Then
                                    ' Pane B mirror of the append above, with pane A as the
                                    ' target.
                                    LastRecordA = LastRecordA + 1
                                    FileGet(BazaBNum, objO, x)
                                    Osoby = objO
                                    ' Remembers the source pane's current record so it can be
                                    ' shown again after the reloads below.
                                    ObecnyRecordB = CurrentRecordB
                                    FilePut(BazaANum, Osoby, LastRecordA)

                                    licznik = licznik + 1
                                    dgvSpisA.Rows.Add(LastRecordA,
                                                      Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                                      Trim(Osoby.plec),
                                                      Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                                      Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                                      Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                                    ' Same clearing of empty name fields as on the pane A side.
                                    If Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = Nothing
                                    If Asc(Osoby.imie) = 0 Then Osoby.imie = Nothing
                                    ToolStripSpisA.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                             Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                             Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                             ("[") & Trim(LastRecordA.ToString) & ("]"))
                                End If
                            End If
                        End If
                    Next

                    If optSpisA.Checked = True Then
                        ' After copying, the target pane shows its last record, which is the last
                        ' one appended.
                        ijB = LastRecordB
                        ' Shows the last appended record in the target pane.
                        wyswietlOsobeB()
                    ElseIf optSpisB.Checked = True Then
                        ijA = LastRecordA
                        wyswietlOsobeA()
                    End If

                    ' Set after any copy, so the result message appears even when every marked
                    ' record was a duplicate. For example, LR 3 and jk 3 report 0 copied and 3
                    ' already present.
                    LRetekset = 1

                Else
                    ' Declining the copy or move leaves both lists untouched.
                    przywrocPrzegladanie()
                    zerujGrupe()
                    Exit Sub
                End If
            End If


            'USUWANIE OSOBY
            If korekta = 3 Or korekta = 4 Then

                ' For a move none of the four conditions below holds, so no question is shown and
                ' MessageReply keeps the copy's answer.
                If LR = 1 Then
                    If korekta = 3 And optSpisA.Checked = True Then
                        ' The name here comes from Osoby, the record last read into it, not from
                        ' the text boxes.
                        MessageReply = MsgBox("Czy na pewno chcesz usunąć dane horoskopowe" & vbCrLf &
                        Trim(Osoby.imie) & " " & Trim(Osoby.nazwisko) & " ze spisu """ & spisA & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                    ElseIf korekta = 3 And optSpisB.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz usunąć dane horoskopowe" & vbCrLf &
                        Trim(Osoby.imie) & " " & Trim(Osoby.nazwisko) & " ze spisu """ & spisB & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                    End If
                Else
                    ' Group delete asks without names; a move skips both questions as above.
                    If korekta = 3 And optSpisA.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz usunąć wybrane dane horoskopowe ze spisu """ & spisA & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                    ElseIf korekta = 3 And optSpisB.Checked = True Then
                        MessageReply = MsgBox("Czy na pewno chcesz usunąć wybrane dane horoskopowe ze spisu """ & spisB & """ ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                    End If
                End If

                ' A move (korekta 4) goes through the copy step first and was confirmed there, so
                ' it reaches the delete step without a second question.
                If (korekta = 3 And MessageReply = vbYes) Or korekta = 4 Then
                    ' The delete works on the active pane's own list.
                    If optSpisA.Checked = True Then
                        ' The count comes from the file length again, because copying only
                        ' appended to the other list.
                        LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                        ' KoncowyRecord bounds the marked-record range used in the master search
                        ' below.
                        KoncowyRecord = LastRecordA
                    Else
                        LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                        KoncowyRecord = LastRecordB
                    End If

                    ' The master list is not offered when the active list is the master itself,
                    ' since the compaction below already rewrites it. It is also not offered when
                    ' moving into the master list, because removing the matches there would undo
                    ' the copy just made.
                    If (optSpisA.Checked = True And Not LCase(spisA) = "zbiorczy" And Not (korekta = 4 And LCase(spisB) = "zbiorczy")) Or
                            (optSpisB.Checked = True And Not LCase(spisB) = "zbiorczy" And Not (korekta = 4 And LCase(spisA) = "zbiorczy")) Then
                        ' The question names imie_nazwisko for one record; for a group it asks
                        ' generally.
                        If LR = 1 Then
                            MessageReply = MsgBox("Czy dane horoskopowe " & imie_nazwisko & " chcesz usunąć również ze spisu zbiorczego ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                        Else
                            MessageReply = MsgBox("Czy wybrane dane horoskopowe chcesz usunąć również ze spisu zbiorczego ?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                        End If

                        ' On No the master list is left untouched and only the active list is
                        ' compacted below.
                        If MessageReply = vbYes Then


                            ' When the master list is open in a pane it is read through that
                            ' pane's handle. Otherwise it gets its own number.
                            If Not LCase(spisA) = "zbiorczy" And Not LCase(spisB) = "zbiorczy" Then
                                If FileOsoby = 0 Then
                                    FileOsoby = FreeFile()
                                Else
                                    FileClose(FileOsoby)
                                End If
                                ' Opened with the same shared access and record length as in the
                                ' correction step.
                                FileOpen(FileOsoby, Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, OpenAccess.ReadWrite,
                                     OpenShare.Shared, 270)
                            End If

                            'i jest tutaj indeksem jaki przybiera rekord osoby aktualnie sprawdzany w zbiorczym
                            'x będzie zawierać indeks rekordu usuwanej osoby w spisie osoby
                            licznik = 0
                            ' jk now counts master records removed, replacing any count left from
                            ' the copy step.
                            jk = 0
                            ' Reset here so only a match in this scan triggers the replacement of
                            ' zbiorczy.dat.
                            byl = False

                            ' The marked range is chosen again from the active pane, as in the
                            ' copy step: the current record for one mark, the whole list
                            ' otherwise.
                            If optSpisA.Checked = True And LRA = 1 Then
                                ObecnyRecord = CurrentRecordA
                                KoncowyRecord = CurrentRecordA
                            ElseIf optSpisA.Checked = True Then
                                ObecnyRecord = 1
                                KoncowyRecord = LastRecordA
                            ElseIf LRB = 1 Then
                                ObecnyRecord = CurrentRecordB
                                KoncowyRecord = CurrentRecordB
                            Else
                                ObecnyRecord = 1
                                KoncowyRecord = LastRecordB
                            End If

                            ' Master record count, which bounds the outer scan.
                            OstatniRecord = FileLen(Application.StartupPath & "\osoby\zbiorczy.dat") / 270


                            'sprawdzenie czy istnieje plik roboczy, nastepnie utworzenie nowego pliku roboczego
                            If roboczy_num = 0 Then
                                roboczy_num = FreeFile()
                            Else
                                FileClose(roboczy_num)
                            End If
                            ' roboczy.dat is opened in the program folder, not in osoby\; the
                            ' Rename below moves it there.
                            FileOpen(roboczy_num, Application.StartupPath & "\" & "roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite,
                                        OpenShare.Shared, 270)


                            ' This builds roboczy.dat as a copy of the master list without the
                            ' records that match a selected record. The master file is replaced
                            ' only if at least one record matched.
                            For i = 1 To OstatniRecord

                                ' The master record is read through whichever handle has
                                ' zbiorczy.dat open.
                                If LCase(spisA) = "zbiorczy" Then
                                    FileGet(BazaANum, objO, i)
                                    Osoby = objO
                                ElseIf LCase(spisB) = "zbiorczy" Then
                                    FileGet(BazaBNum, objO, i)
                                    Osoby = objO
                                Else
                                    FileGet(FileOsoby, objO, i)
                                    Osoby = objO
                                End If

                                ' The whole record is kept here, chart fields included, because an
                                ' unmatched record is written to the working file exactly as read.
                                OsobyKorekta.nazwisko = Osoby.nazwisko
                                OsobyKorekta.imie = Osoby.imie
                                OsobyKorekta.plec = Osoby.plec
                                OsobyKorekta.dzienur = Osoby.dzienur
                                OsobyKorekta.miesiacur = Osoby.miesiacur
                                OsobyKorekta.rokur = Osoby.rokur
                                OsobyKorekta.godzinaur = Osoby.godzinaur
                                OsobyKorekta.minutyur = Osoby.minutyur
                                OsobyKorekta.sekundyur = Osoby.sekundyur
                                OsobyKorekta.miasto = Osoby.miasto
                                OsobyKorekta.panstwo = Osoby.panstwo
                                OsobyKorekta.stopnieDlug = Osoby.stopnieDlug
                                OsobyKorekta.minutyDlug = Osoby.minutyDlug
                                OsobyKorekta.dlugGeog = Osoby.dlugGeog
                                OsobyKorekta.stopnieSzer = Osoby.stopnieSzer
                                OsobyKorekta.minutySzer = Osoby.minutySzer
                                OsobyKorekta.szerGeog = Osoby.szerGeog
                                OsobyKorekta.strefa = Osoby.strefa
                                OsobyKorekta.slonce = Osoby.slonce
                                OsobyKorekta.ksiezyc = Osoby.ksiezyc
                                OsobyKorekta.merkury = Osoby.merkury
                                OsobyKorekta.wenus = Osoby.wenus
                                OsobyKorekta.mars = Osoby.mars
                                OsobyKorekta.ceres = Osoby.ceres
                                OsobyKorekta.jowisz = Osoby.jowisz
                                OsobyKorekta.saturn = Osoby.saturn
                                OsobyKorekta.uran = Osoby.uran
                                OsobyKorekta.neptun = Osoby.neptun
                                OsobyKorekta.pluton = Osoby.pluton
                                OsobyKorekta.eris = Osoby.eris
                                OsobyKorekta.wezel = Osoby.wezel
                                OsobyKorekta.lilith = Osoby.lilith
                                OsobyKorekta.chiron = Osoby.chiron
                                OsobyKorekta.dom1 = Osoby.dom1
                                OsobyKorekta.dom2 = Osoby.dom2
                                OsobyKorekta.dom3 = Osoby.dom3
                                OsobyKorekta.dom4 = Osoby.dom4
                                OsobyKorekta.dom5 = Osoby.dom5
                                OsobyKorekta.dom6 = Osoby.dom6
                                OsobyKorekta.sysdom = Osoby.sysdom
                                OsobyKorekta.koment = Osoby.koment
                                OsobyKorekta.uni = Osoby.uni

                                ' False converts to 0 in a Byte, so this resets the flag for each
                                ' master record before the inner scan.
                                LRetekset = False

                                ' Every master record equal to any selected record is dropped, so
                                ' identical copies in the master list all go. Each master record
                                ' is counted in jk at most once.
                                For x = ObecnyRecord To KoncowyRecord
                                    akcja = False

                                    ' Only marked records of the active pane take part; akcja
                                    ' stays False for the others.
                                    If optSpisA.Checked = True Then
                                        If wyborA(x) = True Then
                                            FileGet(BazaANum, objO, x)
                                            Osoby = objO
                                            akcja = True
                                        End If
                                    ElseIf optSpisB.Checked = True Then
                                        If wyborB(x) = True Then
                                            FileGet(BazaBNum, objO, x)
                                            Osoby = objO
                                            akcja = True
                                        End If
                                    End If

                                    If akcja = True Then
                                        ' The same eighteen identity fields as before; chart
                                        ' fields and the comment flag are not compared.
                                        If OsobyKorekta.nazwisko = Osoby.nazwisko And OsobyKorekta.imie = Osoby.imie _
                                             And OsobyKorekta.plec = Osoby.plec And OsobyKorekta.dzienur = Osoby.dzienur _
                                             And OsobyKorekta.miesiacur = Osoby.miesiacur And OsobyKorekta.rokur = Osoby.rokur _
                                             And OsobyKorekta.godzinaur = Osoby.godzinaur And OsobyKorekta.minutyur = Osoby.minutyur _
                                             And OsobyKorekta.sekundyur = Osoby.sekundyur And OsobyKorekta.miasto = Osoby.miasto _
                                             And OsobyKorekta.panstwo = Osoby.panstwo And OsobyKorekta.stopnieDlug = Osoby.stopnieDlug _
                                             And OsobyKorekta.minutyDlug = Osoby.minutyDlug And OsobyKorekta.dlugGeog = Osoby.dlugGeog _
                                             And OsobyKorekta.stopnieSzer = Osoby.stopnieSzer And OsobyKorekta.minutySzer = Osoby.minutySzer _
                                             And OsobyKorekta.szerGeog = Osoby.szerGeog And OsobyKorekta.strefa = Osoby.strefa Then

                                                ' Value 2 marks this master record as dropped, and
                                                ' byl records that the scan found at least one
                                                ' match.
                                                LRetekset = 2
                                                byl = True
                                                ' Updated for each dropped master record, so the
                                                ' delete message names the last one found.
                                                imie_nazwisko = Trim(OsobyKorekta.imie) & (" ") & (Trim(OsobyKorekta.nazwisko))
                                                ' jk counts dropped master records, so two identical
                                                ' master copies of one person count as 2.
                                                jk = jk + 1
                                                Exit For
                                            End If
                                    End If
                                Next
                                ' No selected record matched, so the master record is kept at the
                                ' next free position.
                                If LRetekset = 0 Then
                                    ' The kept record is written in full from the snapshot, chart
                                    ' fields included.
                                    OsobyKopia.nazwisko = OsobyKorekta.nazwisko
                                    OsobyKopia.imie = OsobyKorekta.imie
                                    OsobyKopia.plec = OsobyKorekta.plec
                                    OsobyKopia.dzienur = OsobyKorekta.dzienur
                                    OsobyKopia.miesiacur = OsobyKorekta.miesiacur
                                    OsobyKopia.rokur = OsobyKorekta.rokur
                                    OsobyKopia.godzinaur = OsobyKorekta.godzinaur
                                    OsobyKopia.minutyur = OsobyKorekta.minutyur
                                    OsobyKopia.sekundyur = OsobyKorekta.sekundyur
                                    OsobyKopia.miasto = OsobyKorekta.miasto
                                    OsobyKopia.panstwo = OsobyKorekta.panstwo
                                    OsobyKopia.stopnieDlug = OsobyKorekta.stopnieDlug
                                    OsobyKopia.minutyDlug = OsobyKorekta.minutyDlug
                                    OsobyKopia.dlugGeog = OsobyKorekta.dlugGeog
                                    OsobyKopia.stopnieSzer = OsobyKorekta.stopnieSzer
                                    OsobyKopia.minutySzer = OsobyKorekta.minutySzer
                                    OsobyKopia.szerGeog = OsobyKorekta.szerGeog
                                    OsobyKopia.strefa = OsobyKorekta.strefa
                                    OsobyKopia.slonce = OsobyKorekta.slonce
                                    OsobyKopia.ksiezyc = OsobyKorekta.ksiezyc
                                    OsobyKopia.merkury = OsobyKorekta.merkury
                                    OsobyKopia.wenus = OsobyKorekta.wenus
                                    OsobyKopia.mars = OsobyKorekta.mars
                                    OsobyKopia.ceres = OsobyKorekta.ceres
                                    OsobyKopia.jowisz = OsobyKorekta.jowisz
                                    OsobyKopia.saturn = OsobyKorekta.saturn
                                    OsobyKopia.uran = OsobyKorekta.uran
                                    OsobyKopia.neptun = OsobyKorekta.neptun
                                    OsobyKopia.pluton = OsobyKorekta.pluton
                                    OsobyKopia.eris = OsobyKorekta.eris
                                    OsobyKopia.wezel = OsobyKorekta.wezel
                                    OsobyKopia.lilith = OsobyKorekta.lilith
                                    OsobyKopia.chiron = OsobyKorekta.chiron
                                    OsobyKopia.dom1 = OsobyKorekta.dom1
                                    OsobyKopia.dom2 = OsobyKorekta.dom2
                                    OsobyKopia.dom3 = OsobyKorekta.dom3
                                    OsobyKopia.dom4 = OsobyKorekta.dom4
                                    OsobyKopia.dom5 = OsobyKorekta.dom5
                                    OsobyKopia.dom6 = OsobyKorekta.dom6
                                    OsobyKopia.sysdom = OsobyKorekta.sysdom
                                    OsobyKopia.koment = OsobyKorekta.koment
                                    OsobyKopia.uni = OsobyKorekta.uni
                                    licznik = licznik + 1

                                    ' licznik packs the kept records with no gaps, so record
                                    ' numbers in the new master file can shift.
                                    FilePut(roboczy_num, OsobyKopia, licznik)

                                End If
                            Next


                            'na podstawie info z byl zostanie zaktualizowany zbior zbiorczy i plik roboczy
                            'kasuje plik zbiorczy i zmieniam pliby roboczy na zbiorczy (te starsze ze starszymi danymi)
                            If byl = True Then
                                If LCase(spisA) = "zbiorczy" Then
                                    ' The handle holding the master file is closed so Kill can
                                    ' delete it. It is set to 0 so the reload below gets a new
                                    ' number from FreeFile.
                                    FileClose(BazaANum)
                                    ' Set to 0 so the rebuild of pane A below takes a fresh number
                                    ' from FreeFile before reopening.
                                    BazaANum = 0
                                ElseIf LCase(spisB) = "zbiorczy" Then
                                    FileClose(BazaBNum)
                                    BazaBNum = 0
                                Else
                                    ' Closed here because Kill cannot delete zbiorczy.dat while
                                    ' this handle holds it open.
                                    FileClose(FileOsoby)
                                    FileOsoby = 0
                                End If
                                ' roboczy.dat exists at this point because it was opened above;
                                ' its handle is closed before the Rename.
                                If System.IO.File.Exists(Application.StartupPath & "\" & "roboczy.dat") Then
                                    FileClose(roboczy_num)
                                    roboczy_num = 0
                                    ' The old master file is deleted before the working file takes
                                    ' its name.
                                    Kill(Application.StartupPath & "\osoby\zbiorczy.dat")
                                    ' Rename moves the working file from the program folder into
                                    ' osoby\ under the master name.
                                    Rename(Application.StartupPath & "\" & "roboczy.dat", Application.StartupPath & "\osoby\zbiorczy.dat")
                                    'odtworzenie aktualizacji spisu zbiorczego w aplikacji
                                End If

                                'jesli korygowalem spis zbiorczy to zmiana nazwy w aplikacji
                                If LCase(spisA) = "zbiorczy" Then
                                    ' Record numbers in the master list may have moved, so a pane
                                    ' showing it is rebuilt from the file.
                                    dgvSpisA.Rows.Clear()
                                    ToolStripSpisA.Items.Clear()
                                    ToolStripSpisA.Text = ""
                                    ' The new master file holds licznik records, so its length
                                    ' divided by 270 gives that count.
                                    LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                                    ' BazaANum was set to 0 when the old master file was closed,
                                    ' so a new number is taken here.
                                    If BazaANum = 0 Then
                                        BazaANum = FreeFile()
                                    Else
                                        FileClose(BazaANum)
                                    End If

                                    FileOpen(BazaANum, Application.StartupPath & "\osoby\" & spisA & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                                     OpenShare.Shared, 270)
                                    ' Rows are numbered from 1 in file order, matching the packed
                                    ' positions in the new file.
                                    For x = 1 To LastRecordA
                                        FileGet(BazaANum, objO, x)
                                        Osoby = objO
                                        dgvSpisA.Rows.Add(x,
                                                          Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                                          Trim(Osoby.plec),
                                                          Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                                          Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                                          Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                                        ToolStripSpisA.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                                 Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                                 Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                                  ("[") & Trim(x.ToString) & ("]"))
                                    Next
                                    ' The pane is positioned at the remembered record number in
                                    ' the rebuilt list.
                                    ijA = ObecnyRecordA
                                    wyswietlOsobeA()

                                ElseIf LCase(spisB) = "zbiorczy" Then
                                    ' Pane B mirror of the master-list rebuild above.
                                    dgvSpisB.Rows.Clear()
                                    ToolStripSpisB.Items.Clear()
                                    ToolStripSpisB.Text = ""
                                    LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                                    ' BazaBNum was set to 0 before the Kill, so FreeFile supplies
                                    ' the number here.
                                    If BazaBNum = 0 Then
                                        BazaBNum = FreeFile()
                                    Else
                                        FileClose(BazaBNum)
                                    End If
                                    FileOpen(BazaBNum, Application.StartupPath & "\osoby\" & spisB & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                                     OpenShare.Shared, 270)
                                    For x = 1 To LastRecordB
                                        FileGet(BazaBNum, objO, x)
                                        Osoby = objO
                                        dgvSpisB.Rows.Add(x,
                                                          Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                                          Trim(Osoby.plec),
                                                          Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                                          Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                                          Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                                        ToolStripSpisB.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                                Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                                Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                                 ("[") & Trim(x.ToString) & ("]"))
                                    Next
                                    ijB = ObecnyRecordB
                                    wyswietlOsobeB()
                                End If
                            Else
                                ' With no match, the working file is discarded and the master file
                                ' stays as it was.
                                MsgBox("Nie znaleziono usuwanego rekordu w spisie zbiorczym", MsgBoxStyle.Exclamation, "Usuwanie danych horoskopowych ze spisu zbiorczego")
                                ' FileOsoby is closed only if it was opened; when a pane shows the
                                ' master list it stays at 0.
                                If FileOsoby <> 0 Then
                                    FileClose(FileOsoby)
                                    FileOsoby = 0
                                End If
                                'kasujemy plik roboczy bez apdejtu na zbiorczy
                                If System.IO.File.Exists(Application.StartupPath & "\" & "roboczy.dat") Then
                                    FileClose(roboczy_num)
                                    roboczy_num = 0
                                    Kill(Application.StartupPath & "\" & "roboczy.dat")
                                End If
                            End If
                        End If
                    End If


                    ' The active list's count is taken again from its file before compaction.
                    If optSpisA.Checked = True Then
                        LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                        KoncowyRecord = LastRecordA
                    ElseIf optSpisB.Checked = True Then
                        LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                        KoncowyRecord = LastRecordB
                    End If

                    'sprawdzenie czy istnieje plik roboczy, nastepnie utworzenie nowego pliku roboczego
                    If roboczy_num = 0 Then
                        roboczy_num = FreeFile()
                    Else
                        FileClose(roboczy_num)
                    End If
                    FileOpen(roboczy_num, Application.StartupPath & "\" & "roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite,
                                OpenShare.Shared, 270)

                    ' licznik now counts the records kept in the active list.
                    licznik = 0
                    ' The active list is rebuilt with only its unselected records, packed from
                    ' position 1. For example, removing 2 and 4 from 5 records leaves the old 1, 3
                    ' and 5 as records 1, 2 and 3.
                    For x = 1 To KoncowyRecord
                        akcja = False

                        If optSpisA.Checked = True Then
                            ' Unmarked records are kept. On the one-record path the whole list is
                            ' still walked here, and only marked records are left out.
                            If wyborA(x) = False Then
                                FileGet(BazaANum, objO, x)
                                Osoby = objO
                                akcja = True
                            End If
                        ElseIf optSpisB.Checked = True Then
                            If wyborB(x) = False Then
                                FileGet(BazaBNum, objO, x)
                                Osoby = objO
                                akcja = True
                            End If
                        End If


                        If akcja = True Then

                            ' The full record, chart fields included, is copied so a kept record
                            ' is written unchanged.
                            OsobyKopia.nazwisko = Osoby.nazwisko
                            OsobyKopia.imie = Osoby.imie
                            OsobyKopia.plec = Osoby.plec
                            OsobyKopia.dzienur = Osoby.dzienur
                            OsobyKopia.miesiacur = Osoby.miesiacur
                            OsobyKopia.rokur = Osoby.rokur
                            OsobyKopia.godzinaur = Osoby.godzinaur
                            OsobyKopia.minutyur = Osoby.minutyur
                            OsobyKopia.sekundyur = Osoby.sekundyur
                            OsobyKopia.miasto = Osoby.miasto
                            OsobyKopia.panstwo = Osoby.panstwo
                            OsobyKopia.stopnieDlug = Osoby.stopnieDlug
                            OsobyKopia.minutyDlug = Osoby.minutyDlug
                            OsobyKopia.dlugGeog = Osoby.dlugGeog
                            OsobyKopia.stopnieSzer = Osoby.stopnieSzer
                            OsobyKopia.minutySzer = Osoby.minutySzer
                            OsobyKopia.szerGeog = Osoby.szerGeog
                            OsobyKopia.strefa = Osoby.strefa
                            OsobyKopia.slonce = Osoby.slonce
                            OsobyKopia.ksiezyc = Osoby.ksiezyc
                            OsobyKopia.merkury = Osoby.merkury
                            OsobyKopia.wenus = Osoby.wenus
                            OsobyKopia.mars = Osoby.mars
                            OsobyKopia.ceres = Osoby.ceres
                            OsobyKopia.jowisz = Osoby.jowisz
                            OsobyKopia.saturn = Osoby.saturn
                            OsobyKopia.uran = Osoby.uran
                            OsobyKopia.neptun = Osoby.neptun
                            OsobyKopia.pluton = Osoby.pluton
                            OsobyKopia.eris = Osoby.eris
                            OsobyKopia.wezel = Osoby.wezel
                            OsobyKopia.lilith = Osoby.lilith
                            OsobyKopia.chiron = Osoby.chiron
                            OsobyKopia.dom1 = Osoby.dom1
                            OsobyKopia.dom2 = Osoby.dom2
                            OsobyKopia.dom3 = Osoby.dom3
                            OsobyKopia.dom4 = Osoby.dom4
                            OsobyKopia.dom5 = Osoby.dom5
                            OsobyKopia.dom6 = Osoby.dom6
                            OsobyKopia.sysdom = Osoby.sysdom
                            OsobyKopia.koment = Osoby.koment
                            OsobyKopia.uni = Osoby.uni
                            ' Kept records get consecutive positions from 1, which is what shifts
                            ' record numbers in the list.
                            licznik = licznik + 1
                            FilePut(roboczy_num, OsobyKopia, licznik)

                        Else
                            ' At least one record was left out, which turns on the result message
                            ' below.
                            If LRetekset = 0 Then
                                ' Set only once; it stays 1 however many records are left out.
                                LRetekset = 1
                            End If
                        End If
                    Next
                Else
                    ' Declining the delete leaves the list and zbiorczy.dat untouched.
                    przywrocPrzegladanie()
                    zerujGrupe()
                    Exit Sub
                End If

                'zapisujemy plik roboczego do spisu nowego
                FileClose(roboczy_num)
                ' Set to 0 so a later rebuild takes a new number from FreeFile.
                roboczy_num = 0

                ' The old file must be closed before Kill can delete it. It is reopened under the
                ' same number so the rest of the form keeps using BazaANum or BazaBNum.
                If optSpisA.Checked = True Then
                    ' BazaANum is closed but keeps its value, so the FileOpen below reuses the
                    ' same number.
                    FileClose(BazaANum)
                    ' Kill removes the old list file so the Rename can give its name to the
                    ' working file.
                    Kill(Application.StartupPath & "\osoby\" & spisA & ".dat")
                    ' Rename moves roboczy.dat from the program folder to osoby\ under the list's
                    ' own name.
                    Rename(Application.StartupPath & "\" & "roboczy.dat", Application.StartupPath & "\osoby\" & spisA & ".dat")
                    ' Reopened with the same record length and shared access as when the list was
                    ' first loaded.
                    FileOpen(BazaANum, Application.StartupPath & "\osoby\" & spisA & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                             OpenShare.Shared, 270)
                Else
                    ' Pane B mirror of the close, replace and reopen above.
                    FileClose(BazaBNum)
                    Kill(Application.StartupPath & "\osoby\" & spisB & ".dat")
                    Rename(Application.StartupPath & "\" & "roboczy.dat", Application.StartupPath & "\osoby\" & spisB & ".dat")
                    FileOpen(BazaBNum, Application.StartupPath & "\osoby\" & spisB & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                             OpenShare.Shared, 270)
                End If
            End If


            ' wyraz is used for list names in the korekta above 4 branch; it is cleared here on
            ' the record path.
            wyraz = ""

            If optSpisA.Checked = True Then
                ' A pane showing the master list is reloaded only when a correction or delete
                ' actually changed it.
                If (korekta = 1 Or korekta = 3) And LCase(spisB) = "zbiorczy" And byl = True Then
                    ' Scroll bars are hidden while the grid is rebuilt and set back to vertical at
                    ' the end.
                    dgvSpisB.ScrollBars = ScrollBars.None

                    dgvSpisB.Rows.Clear()
                    ToolStripSpisB.Items.Clear()
                    ToolStripSpisB.Text = ""
                    ' Taken from the file length so the count follows any compaction of
                    ' zbiorczy.dat.
                    LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                    If BazaBNum = 0 Then
                        BazaBNum = FreeFile()
                    Else
                        FileClose(BazaBNum)
                    End If
                    ' The master file is reopened through pane B's handle, closing the old number
                    ' first when one is held.
                    FileOpen(BazaBNum, Application.StartupPath & "\osoby\" & spisB & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                            OpenShare.Shared, 270)
                    ' Rows are added in file order, numbered by record position.
                    For x = 1 To LastRecordB
                        FileGet(BazaBNum, objO, x)
                        Osoby = objO
                        dgvSpisB.Rows.Add(x,
                                          Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                          Trim(Osoby.plec),
                                          Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                          Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                          Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                        ToolStripSpisB.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                    Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                    Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                    ("[") & Trim(x.ToString) & ("]"))
                    Next
                    ijB = ObecnyRecordB
                    ' Shows the remembered record of pane B after the rebuild.
                    wyswietlOsobeB()

                    dgvSpisB.ScrollBars = ScrollBars.Vertical
                End If

                ' A copy only appended to the other list, so the active list is not reloaded.
                If Not korekta = 2 Then
                    ' The active list is reloaded after correction, delete or move, because delete
                    ' packs record numbers.
                    dgvSpisA.Rows.Clear()
                    ToolStripSpisA.Items.Clear()
                    LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                    If BazaANum = 0 Then
                        Stop
                        BazaANum = FreeFile()
                        FileOpen(BazaANum, Application.StartupPath & "\osoby\" & spisA & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                             OpenShare.Shared, 270)
                    End If
                    ' Reads through BazaANum, which for a delete was reopened on the rebuilt file.
                    For x = 1 To LastRecordA
                        FileGet(BazaANum, objO, x)
                        Osoby = objO
                        dgvSpisA.Rows.Add(x,
                                         Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                          Trim(Osoby.plec),
                                          Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                          Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                          Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                        ToolStripSpisA.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                ("[") & Trim(x.ToString) & ("]"))
                    Next
                End If

                ' A result message is shown only when something was written or the master list
                ' changed.
                If LRetekset > 0 Or byl = True Then
                    If korekta = 1 Then
                        If LRetekset = 1 Then
                            wyraz0 = """" & spisA & """"
                        ElseIf byl = True Then
                            wyraz0 = """" & spisA & """" & " i w spisie zbiorczym"
                        End If

                        ' The message names the person from the text boxes, that is, the corrected
                        ' name.
                        MsgBox("Dane horoskopowe " & Trim(txtImieA.Text) & " " & Trim(txtNazwiskoA.Text) & vbCrLf &
                                    "zostały skorygowane w spisie " & wyraz0,
                                    MsgBoxStyle.Information, "Korekta danych horoskopowych")
                    ElseIf korekta = 2 Then
                        ' LR of 1 names the person; a group reports counts.
                        If LR = 1 Then
                            MsgBox("Dane horoskopowe " & imie_nazwisko & vbCrLf &
                                    "zostały przekopiowane ze spisu """ & spisA & """ do spisu """ & spisB & """",
                                    MsgBoxStyle.Information, "Kopiowanie danych horoskopowych")
                        Else
                            ' jk of 0 means no marked record was already present in the target.
                            If jk = 0 Then
                                MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały przekopiowane ze spisu """ &
                                    spisA & """ do spisu """ & spisB & """",
                                    MsgBoxStyle.Information, "Kopiowanie danych horoskopowych")
                            ElseIf jk > 0 Then
                                ' The copied count is the marked count minus the skipped
                                ' duplicates. For example, LR 5 and jk 2 report 3 copied and 2
                                ' already present.
                                MsgBox("Wybrane dane horoskopowe (" & (LR - jk).ToString & ") zostały przekopiowane ze spisu """ &
                                    spisA & """ do spisu """ & spisB & """" & vbCrLf & "Część rekordów (" & jk.ToString &
                                    ") znajdowała się już w spisie """ & spisB & """ i nie została przekopiowana",
                                    MsgBoxStyle.Information, "Kopiowanie danych horoskopowych")
                            End If
                        End If
                    ElseIf korekta = 3 Then
                        ' Each combination of list and master changes picks a phrase. For example,
                        ' LRetekset 1 and byl True give the list name followed by the words for
                        ' the master list.
                        If LRetekset = 1 And byl = False Then
                            wyraz0 = """" & spisA & """"
                        ElseIf LRetekset = 1 And byl = True Then
                            wyraz0 = """" & spisA & """" & " i ze spisu zbiorczego"
                        ElseIf byl = True Then
                            wyraz0 = "zbiorczego"
                        End If

                        ' For one record the name in imie_nazwisko is shown; for a group the
                        ' count.
                        If LR = 1 Then
                            MsgBox("Dane horoskopowe " & imie_nazwisko & vbCrLf &
                                    "zostały usunięte ze spisu " & wyraz0,
                                    MsgBoxStyle.Information, "Usuwanie danych horoskopowych")
                        ElseIf byl = False Then
                            ' LR is the number of marked records, which is the number left out of
                            ' the active list.
                            MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały usunięte ze spisu " & wyraz0,
                                    MsgBoxStyle.Information, "Usuwanie danych horoskopowych")
                        ElseIf byl = True Then
                            ' jk here is the number of records also removed from the master list.
                            MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały usunięte ze spisu " &
                                    wyraz0 & " (" & jk.ToString & ")",
                                    MsgBoxStyle.Information, "Usuwanie danych horoskopowych")
                        End If
                    ElseIf korekta = 4 Then
                        ' A move reports deletion from the active list and addition to the other
                        ' one.
                        If LR = 1 Then
                            MsgBox("Dane horoskopowe " & imie_nazwisko & vbCrLf &
                                    "zostały usunięte ze spisu """ & spisA & """i przeniesione do spisu """ & spisB & """",
                                    MsgBoxStyle.Information, "Przenoszenie danych horoskopowych")
                        Else
                            ' As for a copy, jk tells how many marked records were already in the
                            ' target.
                            If jk = 0 Then
                                MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały usunięte ze spisu """ &
                                    spisA & """i przekopiowane do spisu """ & spisB & """",
                                    MsgBoxStyle.Information, "Przenoszenie danych horoskopowych")
                            ElseIf jk > 0 Then
                                ' The moved count is LR minus jk. For example, LR 4 and jk 1
                                ' report 3 moved and 1 already present.
                                MsgBox("Wybrane dane horoskopowe (" & (LR - jk).ToString & ") zostały usunięte ze spisu """ &
                                    spisA & """ i przekopiowane do spisu """ & spisB & """" & vbCrLf & "Część rekordów (" & jk.ToString &
                                    ") znajdowała się już w spisie """ & spisB & """ i nie została przekopiowana",
                                    MsgBoxStyle.Information, "Przenoszenie danych horoskopowych")
                            End If
                        End If
                    End If
                End If

                ' The active pane returns to the record remembered before the operation.
                ijA = ObecnyRecordA
                ' The pane is positioned at the record number remembered before the operation.
                wyswietlOsobeA()

            ElseIf optSpisB.Checked = True Then
                ' Pane B mirror of the master-list reload for pane A.
                If (korekta = 1 Or korekta = 3) And LCase(spisA) = "zbiorczy" And byl = True Then
                    ' Scroll bars are hidden during the rebuild and restored at the end of this
                    ' block.
                    dgvSpisA.ScrollBars = ScrollBars.None

                    ObecnyRecord = CurrentRecordA
                    dgvSpisA.Rows.Clear()
                    ToolStripSpisA.Items.Clear()
                    ToolStripSpisA.Text = ""
                    ' Count taken again from the file after any compaction.
                    LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                    If BazaANum = 0 Then
                        BazaANum = FreeFile()
                    Else
                        FileClose(BazaANum)
                    End If

                    ' Reopens zbiorczy.dat through pane A's handle.
                    FileOpen(BazaANum, Application.StartupPath & "\osoby\" & spisA & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                            OpenShare.Shared, 270)
                    ' Rows and tool strip items are rebuilt in file order.
                    For x = 1 To LastRecordA
                        FileGet(BazaANum, objO, x)
                        Osoby = objO
                        dgvSpisA.Rows.Add(x,
                                          Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                          Trim(Osoby.plec),
                                          Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                          Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                          Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                        ToolStripSpisA.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                 Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                 Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                 "[" & Trim(x.ToString) & ("]"))
                    Next
                    ijA = ObecnyRecordA
                    wyswietlOsobeA()

                    dgvSpisA.ScrollBars = ScrollBars.Vertical
                End If

                ' As for pane A, a pure copy leaves the active list as it was.
                If Not korekta = 2 Then
                    dgvSpisB.Rows.Clear()
                    ToolStripSpisB.Items.Clear()
                    ToolStripSpisB.Text = ""
                    ' Count taken from the file so it follows a compaction.
                    LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                    If BazaBNum = 0 Then
                        BazaBNum = FreeFile()
                        FileOpen(BazaBNum, Application.StartupPath & "\osoby\" & spisB & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                                OpenShare.Shared, 270)
                    End If
                    ' Reads through BazaBNum, which for a delete was reopened on the rebuilt file.
                    For x = 1 To LastRecordB
                        FileGet(BazaBNum, objO, x)
                        Osoby = objO
                        dgvSpisB.Rows.Add(x,
                                               Trim(Osoby.imie), Trim(Osoby.nazwisko),
                                               Trim(Osoby.plec),
                                               Trim(Osoby.rokur) + "." + Osoby.miesiacur + "." + Osoby.dzienur,
                                               Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur,
                                                Trim(Osoby.miasto), Trim(Osoby.panstwo), Trim(Osoby.strefa))
                        ToolStripSpisB.Items.Add(Trim(Osoby.nazwisko) & (" ") & Trim(Osoby.imie) & (" ") & Osoby.dzienur & (".") &
                                                Osoby.miesiacur & (".") & Trim(Osoby.rokur) & (" ") & Osoby.godzinaur & (":") &
                                                Osoby.minutyur & (":") & Osoby.sekundyur & (" ") & Trim(Osoby.miasto) & (" ") &
                                                 "[" & Trim(x.ToString) & ("]"))
                    Next
                End If


                ' Result messages for pane B follow the same rules as for pane A, with the lists
                ' swapped.
                If LRetekset > 0 Or byl = True Then
                    If korekta = 1 Then
                        If LRetekset = 1 Then
                            wyraz0 = """" & spisB & """"
                        ElseIf byl = True Then
                            wyraz0 = """" & spisB & """" & " i w spisie zbiorczym"
                        End If

                        ' The corrected name comes from pane B's text boxes.
                        MsgBox("Dane horoskopowe " & Trim(txtImieB.Text) & " " & Trim(txtNazwiskoB.Text) & vbCrLf &
                                    "zostały skorygowane w spisie " & wyraz0,
                                    MsgBoxStyle.Information, "Korekta danych horoskopowych")
                    ElseIf korekta = 2 Then
                        If LR = 1 Then
                            MsgBox("Dane horoskopowe " & imie_nazwisko & vbCrLf &
                                    "zostały przekopiowane ze spisu """ & spisB & """do spisu """ & spisA & """",
                                    MsgBoxStyle.Information, "Kopiowanie danych horoskopowych")
                        Else
                            If jk = 0 Then
                                MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały przekopiowane ze spisu" & """" &
                                    spisB & """" & "do spisu " & """" & spisA & """",
                                    MsgBoxStyle.Information, "Kopiowanie danych horoskopowych")
                            ElseIf jk > 0 Then
                                ' Copied count is LR minus jk, as on the pane A side.
                                MsgBox("Wybrane dane horoskopowe (" & (LR - jk).ToString & ") zostały przekopiowane ze spisu """ &
                                    spisB & """do spisu """ & spisA & """" & vbCrLf & "Część rekordów (" & jk.ToString &
                                    ") znajdowała się już w spisie """ & spisA & """ i nie została przekopiowana",
                                    MsgBoxStyle.Information, "Kopiowanie danych horoskopowych")
                            End If
                        End If
                    ElseIf korekta = 3 Then
                        ' Picks the wording for the list, the master list or both.
                        If LRetekset = 1 And byl = False Then
                            wyraz0 = """" & spisB & """"
                        ElseIf LRetekset = 1 And byl = True Then
                            wyraz0 = """" & spisB & """" & " i ze spisu zbiorczego"
                        ElseIf byl = True Then
                            wyraz0 = "zbiorczego"
                        End If

                        If LR = 1 Then
                            MsgBox("Dane horoskopowe " & imie_nazwisko & vbCrLf &
                                    "zostały usunięte ze spisu " & wyraz0,
                                    MsgBoxStyle.Information, "Usuwanie danych horoskopowych")
                        ElseIf byl = False Then
                            MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały usunięte ze spisu " & wyraz0,
                                    MsgBoxStyle.Information, "Usuwanie danych horoskopowych")
                        ElseIf byl = True Then
                            ' jk here counts the records removed from the master list.
                            MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały usunięte ze spisu " &
                                    wyraz0 & "(" & jk.ToString & ")",
                                    MsgBoxStyle.Information, "Usuwanie danych horoskopowych")
                        End If
                    ElseIf korekta = 4 Then
                        If LR = 1 Then
                            MsgBox("Dane horoskopowe " & imie_nazwisko & vbCrLf &
                                    "zostały usunięte ze spisu """ & spisB & """i przeniesione do spisu """ & spisA & """",
                                    MsgBoxStyle.Information, "Przenoszenie danych horoskopowych")
                        Else
                            If jk = 0 Then
                                ' A move without duplicates reports all LR records.
                                MsgBox("Wybrane dane horoskopowe (" & LR.ToString & ") zostały usunięte ze spisu """ &
                                    spisB & """i przekopiowane do spisu """ & spisA & """",
                                    MsgBoxStyle.Information, "Przenoszenie danych horoskopowych")
                            ElseIf jk > 0 Then
                                ' The moved count is LR minus the duplicates held back in jk.
                                MsgBox("Wybrane dane horoskopowe (" & (LR - jk).ToString & ") zostały usunięte ze spisu """ &
                                    spisB & """ i przekopiowane do spisu """ & spisA & """" & vbCrLf & "Część rekordów (" & jk.ToString &
                                    ") znajdowała się już w spisie """ & spisA & """ i nie została przekopiowana",
                                    MsgBoxStyle.Information, "Przenoszenie danych horoskopowych")
                            End If
                        End If
                    End If
                End If

                ijB = ObecnyRecordB
                ' Shows pane B's remembered record.
                wyswietlOsobeB()
            End If

            ' Every completed record operation ends by restoring the browsing view and clearing
            ' the marked group, as the declines do.
            przywrocPrzegladanie()
            zerujGrupe()
        ElseIf korekta > 4 Then

            ' The new name is read from the active pane's text box.
            If optSpisA.Checked = True Then
                wyraz = txtSpisA.Text
            ElseIf optSpisB.Checked = True Then
                wyraz = txtSpisB.Text
            End If

            ' Each list operation needs a name in the pane's text box.
            If wyraz = "" Then
                ' Each operation has its own prompt for the missing name.
                If korekta = 5 Then
                    MsgBox("Wprowadż zmienioną nazwę spisu",
                         MsgBoxStyle.Exclamation, "Zmiana nazwy spisu tematycznego")
                ElseIf korekta = 6 Then
                    MsgBox("Wprowadż nazwę spisu, który chcesz utworzyć",
                         MsgBoxStyle.Exclamation, "Tworzenie nowego spisu tematycznego")
                ElseIf korekta = 7 Then
                    MsgBox("Wprowadż nazwę spisu, który chcesz usunąć",
                        MsgBoxStyle.Exclamation, "Usuwanie spisu tematycznego")
                End If

                ' Focus goes back to the text box so the name can be typed.
                If optSpisA.Checked = True Then
                    txtSpisA.Focus()
                Else
                    txtSpisB.Focus()
                End If
                Exit Sub
            End If

            ' The master list zbiorczy can never be deleted, in any letter case.
            If LCase(wyraz) = "zbiorczy" And korekta = 7 Then
                MsgBox("Nie można usunąć spisu zbiorczego, wprowadź inną nazwę",
                       MsgBoxStyle.Exclamation, "Usuwanie spisu tematycznego")
                ' The rejected name is cleared before focus returns.
                If optSpisA.Checked = True Then
                    txtSpisA.Text = ""
                    txtSpisA.Focus()
                Else
                    txtSpisB.Text = ""
                    txtSpisB.Focus()
                End If
                Exit Sub
            End If

            ' Renaming and creating need a name not already in spisTemat, compared without regard
            ' to case. Deleting skips this because the name must exist.
            If korekta < 7 Then
                ' Only entries 1 to spistem are checked; entry 0, the name from Spisy.txt, is not
                ' compared here.
                For i = 1 To spistem
                    ' A match in any letter case is refused.
                    If LCase(wyraz) = LCase(spisTemat(i)) Then
                        If korekta = 5 Then
                            MsgBox("Nie można zmienić nazwy spisu na spis już istniejący, wprowadź inną nazwę",
                               MsgBoxStyle.Exclamation, "Zmiana nazwy spisu tematycznego")
                        ElseIf korekta = 6 Then
                            MsgBox("Nie można utworzyć nazwy spisu, który już istnieje, wprowadź inną nazwę",
                               MsgBoxStyle.Exclamation, "Tworzenie spisu tematycznego")
                        End If

                        If optSpisA.Checked = True Then
                            txtSpisA.Text = ""
                            txtSpisA.Focus()
                        Else
                            txtSpisB.Text = ""
                            txtSpisB.Focus()
                        End If
                        Exit Sub
                    End If
                Next
            End If


            'KOREKTA NAZWY SPISU TEMATYCZNEGO
            If korekta = 5 Then
                ' The old name is the one chosen in the active pane's combo box.
                If optSpisA.Checked = True Then
                    wyraz1 = cboSpisA.Text
                ElseIf optSpisB.Checked = True Then
                    wyraz1 = cboSpisB.Text
                End If

                For i = 1 To spistem
                    ' The old name comes from the combo box, which is filled from spisTemat, so an
                    ' exact match is used here.
                    If wyraz1 = spisTemat(i) Then
                        ' Only the first equal entry is renamed.
                        spisTemat(i) = wyraz
                        Exit For
                    End If
                Next

                ' jesli korekta jest nazwa spisu "Demo"
                If wyraz1 = spisTemat(0) Then
                    ' Entry 0 follows the rename when it held the old name.
                    spisTemat(0) = wyraz

                    FileClose(FileNum)
                    FileNum = FreeFile()
                    ' Opened for output only, then closed again.
                    FileOpen(FileNum, Application.StartupPath & "\" & "Spisy.txt", OpenMode.Output,
                             OpenAccess.Write, OpenShare.Shared)
                    ' Output mode truncates Spisy.txt, so it then holds only this one name.
                    Print(FileNum, spisTemat(0))
                    FileClose(FileNum)
                    FileNum = 0
                End If

                ' The record number is remembered so the same position can be shown after the
                ' rename.
                If optSpisA.Checked = True Then
                    ObecnyRecordA = CurrentRecordA

                    ' The list file is closed before it is renamed.
                    FileClose(BazaANum)
                    ' Rename fails if the new file name already exists, so a file left on disk
                    ' under that name is deleted first.
                    If System.IO.File.Exists(Application.StartupPath & "\osoby\" & wyraz & ".dat") Then
                        Kill(Application.StartupPath & "\osoby\" & wyraz & ".dat")
                    End If
                    ' Renames the list file in osoby\ from the old name to the new one.
                    Rename(Application.StartupPath & "\osoby\" & wyraz1 & ".dat", Application.StartupPath & "\osoby\" & wyraz & ".dat")

                    'zamiana nazwy spisu w combo
                    wyraz2 = cboSpisB.Text
                    cboSpisB.Items.Clear()
                    For i = 1 To spistem
                        cboSpisB.Items.Add(spisTemat(i))
                    Next
                    ' spisB keeps the name of the list pane B showed before the rebuild.
                    spisB = wyraz2
                    cboSpisB.Text = spisB

                    cboSpisA.Items.Clear()
                    For i = 1 To spistem
                        cboSpisA.Items.Add(spisTemat(i))
                    Next
                    ' Pane A's combo box shows the new name.
                    cboSpisA.Text = wyraz
                    ijA = ObecnyRecordA
                    wyswietlOsobeA()
                ElseIf optSpisB.Checked = True Then
                    ' Pane B mirror of the rename above.
                    ObecnyRecordB = CurrentRecordB

                    FileClose(BazaBNum)
                    If System.IO.File.Exists(Application.StartupPath & "\osoby\" & wyraz & ".dat") Then
                        Kill(Application.StartupPath & "\osoby\" & wyraz & ".dat")
                    End If
                    Rename(Application.StartupPath & "\osoby\" & wyraz1 & ".dat", Application.StartupPath & "\osoby\" & wyraz & ".dat")

                    'zamiana nazwy spisu w combo
                    wyraz2 = cboSpisA.Text
                    cboSpisA.Items.Clear()
                    For i = 1 To spistem
                        cboSpisA.Items.Add(spisTemat(i))
                    Next
                    spisA = wyraz2
                    cboSpisA.Text = spisA
                    cboSpisB.Items.Clear()
                    For i = 1 To spistem
                        cboSpisB.Items.Add(spisTemat(i))
                    Next
                    ' spisB is given the new name, since pane B's list was the one renamed.
                    spisB = wyraz
                    cboSpisB.Text = spisB
                    ijB = ObecnyRecordB
                    wyswietlOsobeB()
                End If

                'zawiadomienie uzytkownika
                MsgBox("Zmieniono nazwę spisu z " & wyraz1 & " na " & wyraz,
                     MsgBoxStyle.Information, "Zmiana nazwy spisu tematycznego")

                'ZAKLADANIE NOWEGO SPISU TEMATYCZNEGO
            ElseIf korekta = 6 Then
                'dopisanie nowego spisu do tablicy spisow i jego plik do spis ogólny
                Deklar.i = spistem + 1
                ' The new name goes in the slot after the last used one.
                spisTemat(Deklar.i) = wyraz
                'dopisanie do combo i spistem
                cboSpisA.Items.Add(spisTemat(Deklar.i))
                cboSpisB.Items.Add(spisTemat(Deklar.i))
                ' The count grows only after both combo boxes have the new name.
                spistem = Deklar.i
                'utworzenie pustego pliku spisu osób
                FileNum = FreeFile()
                ' Opening in Random mode creates the file, so the new list starts with zero bytes
                ' and zero records.
                FileOpen(FileNum, Application.StartupPath & "\osoby\" & wyraz & ".dat", OpenMode.Random, OpenAccess.ReadWrite,
                        OpenShare.Shared, 270)
                FileClose(FileNum)
                FileNum = 0
                MsgBox("Utworzono nowy spis - " & wyraz,
                   MsgBoxStyle.Information, "Tworzenie nowego spisu tematycznego")
                ' Set so the rest of the program knows the set of lists changed.
                zmianaSpisow = True

                'LIKWIDACJA ISTNIEJACEGO SPISU TEMATYCZNEGO
            ElseIf korekta = 7 Then
                'usuniecie pliku z dyskow zapisu
                'ustalenie w spisie ogolnym, ktory to spis
                Dim y As Byte
                ' y stops at the first entry equal to the name, ignoring case.
                For y = 1 To spistem
                    ' y holds the position of the name being deleted.
                    If LCase(wyraz) = LCase(spisTemat(y)) Then Exit For
                Next
                'wyzerowanie pozycji i polepszenie tablicy
                For x = y + 1 To spistem
                    spisTemat(x - 1) = spisTemat(x)
                Next
                ' The count drops by one after the shift.
                spistem = spistem - 1
                'zapisanie spisu ogolnego (czyli aktualizacja pliku Spisy.txt
                'poprawa pliku Spisy.txt czyli na indexie 0 przepisac wartosc z indexu 1 jesli mamy usunac Demo
                If LCase(wyraz) = LCase(spisTemat(0)) Then
                    spisTemat(0) = spisTemat(1)

                    FileClose(FileNum)
                    FileNum = FreeFile()
                    ' Output mode truncates Spisy.txt, so it then holds only the new name.
                    FileOpen(FileNum, Application.StartupPath & "\Spisy.txt", OpenMode.Output,
                             OpenAccess.Write, OpenShare.Shared, -1)
                    Print(FileNum, spisTemat(0))
                    FileClose(FileNum)
                    FileNum = 0
                End If

                'w przypadku likwidacji aktywnego spisu to przestaja byc on aktywny
                'trzeba zamknac pliki bazy danych dla tego spisu
                'sa przypadki kiedy spis w danym lewym czy prawym oknie jest oczekujacy na wybor a nie ma danych
                If LCase(spisA) = LCase(wyraz) Then
                    FileClose(BazaANum)
                    spisA = Nothing
                ElseIf LCase(spisB) = LCase(wyraz) Then
                    FileClose(BazaBNum)
                    spisB = Nothing
                End If
                'skasowanie plikiu bazy danych
                Kill(Application.StartupPath & "\osoby\" & wyraz & ".dat")

                'przypasowanie spisow w combo
                cboSpisA.Items.Clear()
                For i = 1 To spistem
                    cboSpisA.Items.Add(spisTemat(i))
                Next
                'jezeli spis zostal usuniety to botomatyczna zmiana spisu tematycznego
                If spisA = Nothing Then
                    ' The search starts at entry 0 and takes the first name that differs from pane
                    ' B's list.
                    For i = 0 To spistem
                        If Not spisTemat(i) = spisB Then
                            spisA = spisTemat(i)
                            Exit For
                        End If
                    Next
                    'przyznaj wybrany spsi jako aktywny w combo
                    cboSpisA.Text = spisA
                End If
                ' Pane B's combo box is rebuilt the same way.
                cboSpisB.Items.Clear()
                For i = 1 To spistem
                    cboSpisB.Items.Add(spisTemat(i))
                Next
                If spisB = Nothing Then
                    ' Picks the first list name that differs from pane A's.
                    For i = 0 To spistem
                        If Not spisTemat(i) = spisA Then
                            spisB = spisTemat(i)
                            Exit For
                        End If
                    Next
                    'przyznaj wybrany spsi jako aktywny w combo
                    cboSpisB.Text = spisB
                End If

                'zawiadomienie o likwidacji spisu
                MsgBox("Spis " & wyraz & " został usunięty",
                   MsgBoxStyle.Information, "Usuwanie spisu tematycznego")
            End If

            'zamkniecie opcji wprowadzania nowej nazwy spisu, zarowno dla spis A jak i dla spis B
            If optSpisA.Checked = True Then
                lblSpisA.Visible = False
                txtSpisA.Visible = False
            Else
                lblSpisB.Visible = False
                txtSpisB.Visible = False
            End If

            'wyzerowanie przelacznika w przypadku likwidacji spisu aktywnaego wymaga edycji przegladacza
            zmianaSpisow = True
            ' Clearing korekta makes a repeated confirm stop at the first check until a new
            ' operation is chosen.
            korekta = 0
        End If

        'nie odswierzaja nam sie wskazniki do ilosci rekordow
        LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
        ' Pane B's count is refreshed the same way, from its file in osoby\.
        LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270

    End Sub

End Class
