' Handles two buttons on the data form: removing a person from the current thematic list, and
' closing the form. Person files are random-access files of 270-byte records in the osoby folder,
' one file per list, and the thematic file stays open on BazaNum. Removal does not edit a file in
' place. It copies every record to be kept into roboczy.dat, deletes the original and renames the
' copy over it, optionally doing the same for zbiorczy.dat first and deleting the person's comment
' file. Closing the form shuts the companion window or menus for the current horoskop mode and
' restores the main window.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relies on shared state: the selected cboOsoby text must end in "[n]", where n is the record
    ''' number, and BazaNum must hold spistemat(0).dat open.
    ''' </summary>
    Private Sub cmdUsunOsobe_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles cmdUsunOsobe.Click
        ' Stops before any file is touched unless the data came from a thematic list.
        If osobyWczyt = 0 Or spb = 1 Then
            MsgBox("Usunąć można jedynie dane wprowadzone ze spisu tematycznego", vbExclamation, "Usuwanie danych horoskopowych")
            Exit Sub
        End If
        ' The Demo list is read-only, checked by both the loaded list name and the combo text.
        If spistemat(0) = "Demo" Or cboSpisy.Text = "Demo" Then
            MsgBox("Ze spisu Demo nie można usunąć żadnej osoby", vbExclamation, "Usuwanie danych horoskopowych")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' The record number is parsed from the end of the item. For "Nowak Anna  [12]", the last
        ' seven characters are "a  [12]", the first six of those are "a  [12", and stripping up to
        ' "[" leaves "[12". So "[" must lie within those six characters.
        num = Mid(Strings.Right(cboOsoby.Text, 7), 1, 6)
        Do Until Strings.Left(num, 1) = "["
            num = Strings.Right(num, Len(num) - 1)
        Loop
        ' Dropping num plus two characters removes the bracketed number. "Nowak Anna  [12]" gives
        ' "Nowak Anna " for both the question and the final message.
        result = MsgBox("Czy na pewno chcesz usunąć ze spisu dane horoskopowe " & Strings.Left(cboOsoby.Text, Len(cboOsoby.Text) - Len(num) - 2) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
        If result = vbYes Then
            Dim osobaoJas As OsobyInfo, wKoszu As Short, l_i2 As Short, nazwisko As String, obOsoba As Boolean = False
            Dim objOsOut As OsobyInfo, k_i2, ObecnyRecord1 As Short
            ' The digits after "[" are the 1-based record number in the thematic file.
            ObecnyRecord = CShort(Strings.Right(num, Len(num) - 1))
            nazwisko = Strings.Left(cboOsoby.Text, Len(cboOsoby.Text) - Len(num) - 2)
            ' wKoszu is reserved here but opened only later. In the collective branch it is opened
            ' before the second FreeFile call, so the two file numbers differ.
            wKoszu = CByte(FreeFile())
            ' When the collective list itself is loaded, the main deletion below already covers
            ' it, so the second question is skipped.
            If LCase(spistemat(0)) <> "zbiorczy" Then
                result = MsgBox("Czy chcesz usunąć te dane horoskopowe również ze spisu zbiorczego ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Usuwanie danych horoskopowych")
                If result = vbYes Then
                    ' The record count is file length over the record size, e.g. 2700 bytes gives
                    ' 10 records.
                    OstatniRecord = CShort((FileLen(Application.StartupPath & "\osoby\zbiorczy.dat")) / 270)
                    If OstatniRecord > 0 Then
                        k_i2 = 1 : l_i2 = 1
                        FileOpen(wKoszu, Application.StartupPath & "\roboczy.dat", OpenMode.Random, , , 270)
                        ObecnyRecord1 = CByte(FreeFile())
                        FileOpen(ObecnyRecord1, Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, , , 270)
                        ' The selected person is read from the thematic file to serve as the match
                        ' key in the collective file.
                        FileGet(BazaNum, objO, ObecnyRecord) : Osoby = objO
                        osobaoJas.nazwisko = Osoby.nazwisko : osobaoJas.imie = Osoby.imie : osobaoJas.plec = Osoby.plec : osobaoJas.dzienur = Osoby.dzienur : osobaoJas.miesiacur = Osoby.miesiacur
                        osobaoJas.rokur = Osoby.rokur : osobaoJas.godzinaur = Osoby.godzinaur : osobaoJas.minutyur = Osoby.minutyur : osobaoJas.sekundyur = Osoby.sekundyur
                        osobaoJas.miasto = Osoby.miasto : osobaoJas.panstwo = Osoby.panstwo : osobaoJas.stopnieDlug = Osoby.stopnieDlug
                        osobaoJas.minutyDlug = Osoby.minutyDlug : osobaoJas.dlugGeog = Osoby.dlugGeog : osobaoJas.stopnieSzer = Osoby.stopnieSzer : osobaoJas.minutySzer = Osoby.minutySzer
                        osobaoJas.szerGeog = Osoby.szerGeog : osobaoJas.strefa = Osoby.strefa
                        ' A collective record is dropped when every birth and place field matches,
                        ' so duplicates all go. Seconds and the stored positions are not compared.
                        ' Kept records go to consecutive slots through l_i2.
                        Do Until k_i2 > OstatniRecord
                            FileGet(ObecnyRecord1, objO, k_i2) : Osoby = objO
                            If Not (osobaoJas.nazwisko = Osoby.nazwisko And osobaoJas.imie = Osoby.imie And osobaoJas.plec = Osoby.plec And osobaoJas.dzienur = Osoby.dzienur And osobaoJas.miesiacur = Osoby.miesiacur _
                            And osobaoJas.rokur = Osoby.rokur And osobaoJas.godzinaur = Osoby.godzinaur And osobaoJas.minutyur = Osoby.minutyur And osobaoJas.miasto = Osoby.miasto And osobaoJas.panstwo = Osoby.panstwo _
                            And osobaoJas.stopnieDlug = Osoby.stopnieDlug And osobaoJas.minutyDlug = Osoby.minutyDlug And osobaoJas.dlugGeog = Osoby.dlugGeog And osobaoJas.stopnieSzer = Osoby.stopnieSzer And osobaoJas.minutySzer = Osoby.minutySzer _
                            And osobaoJas.szerGeog = Osoby.szerGeog And osobaoJas.strefa = Osoby.strefa) Then
                                objOsOut.nazwisko = Osoby.nazwisko : objOsOut.imie = Osoby.imie : objOsOut.plec = Osoby.plec : objOsOut.dzienur = Osoby.dzienur : objOsOut.miesiacur = Osoby.miesiacur
                                objOsOut.rokur = Osoby.rokur : objOsOut.godzinaur = Osoby.godzinaur : objOsOut.minutyur = Osoby.minutyur : objOsOut.sekundyur = Osoby.sekundyur
                                objOsOut.miasto = Osoby.miasto : objOsOut.panstwo = Osoby.panstwo : objOsOut.stopnieDlug = Osoby.stopnieDlug
                                objOsOut.minutyDlug = Osoby.minutyDlug : objOsOut.dlugGeog = Osoby.dlugGeog : objOsOut.stopnieSzer = Osoby.stopnieSzer : objOsOut.minutySzer = Osoby.minutySzer
                                objOsOut.szerGeog = Osoby.szerGeog : objOsOut.strefa = Osoby.strefa : objOsOut.slonce = Osoby.slonce : objOsOut.ksiezyc = Osoby.ksiezyc
                                objOsOut.merkury = Osoby.merkury : objOsOut.wenus = Osoby.wenus : objOsOut.mars = Osoby.mars : objOsOut.ceres = Osoby.ceres : objOsOut.jowisz = Osoby.jowisz : objOsOut.saturn = Osoby.saturn
                                objOsOut.uran = Osoby.uran : objOsOut.neptun = Osoby.neptun : objOsOut.pluton = Osoby.pluton : objOsOut.eris = Osoby.eris : objOsOut.wezel = Osoby.wezel : objOsOut.lilith = Osoby.lilith
                                objOsOut.chiron = Osoby.chiron : objOsOut.dom1 = Osoby.dom1 : objOsOut.dom2 = Osoby.dom2 : objOsOut.dom3 = Osoby.dom3 : objOsOut.dom4 = Osoby.dom4 : objOsOut.dom5 = Osoby.dom5
                                objOsOut.dom6 = Osoby.dom6 : objOsOut.sysdom = Osoby.sysdom : objOsOut.koment = Osoby.koment : objOsOut.uni = Osoby.uni
                                FilePut(wKoszu, objOsOut, l_i2)
                                l_i2 = l_i2 + 1
                            End If
                            k_i2 = k_i2 + 1
                        Loop
                        ' Both files are closed so the original can be deleted and the copy
                        ' renamed over it.
                        FileClose(ObecnyRecord1)
                        FileClose(wKoszu)
                        Kill(Application.StartupPath & "\osoby\zbiorczy.dat")
                        ObecnyRecord1 = 0
                        Rename(Application.StartupPath & "\roboczy.dat", Application.StartupPath & "\osoby\zbiorczy.dat")
                        ' obOsoba picks the final message. The re-read is needed because the loop
                        ' left Osoby holding the last collective record, while the comment-file
                        ' step below needs the selected person.
                        obOsoba = True
                        FileGet(BazaNum, objO, ObecnyRecord) : Osoby = objO
                    Else
                        ' An empty collective file only gives a warning, and deletion from the
                        ' thematic list still goes ahead.
                        Beep() : MsgBox("Baza danych horoskopowych zbiorczy.dat jest pusta!", MsgBoxStyle.Exclamation, "Usuwanie danych horoskopowych")
                        cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0)
                    End If
                End If
            End If
            ' An empty thematic file ends the handler without rewriting anything.
            OstatniRecord = CShort((FileLen(Application.StartupPath & "\osoby\" & spistemat(0) & ".dat")) / 270)
            If OstatniRecord = 0 Then
                Beep() : FileClose(wKoszu) : wKoszu = 0 : MsgBox("Baza danych horoskopowych " & spistemat(0) & ".dat jest pusta!", MsgBoxStyle.Exclamation, "Usuwanie danych horoskopowych")
                cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0) : Exit Sub
            End If
            FileOpen(wKoszu, Application.StartupPath & "\roboczy.dat", OpenMode.Random, , , 270)
            ' The comment file name is built from the person's fields. Progression entries use the
            ' first 25 characters of imie untrimmed, while others use the trimmed imie. The file
            ' is deleted only if it exists.
            If Osoby.koment = "t" Then
                If Strings.Left(Trim(Osoby.imie), 20) = "Progresje sekundarne" Or Strings.Left(Trim(Osoby.imie), 19) = "Progresje tercjarne" Then
                    kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & " " & Strings.Left(Osoby.imie, 25) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) _
                    & " " & Osoby.godzinaur & "-" & Osoby.minutyur & " " & Trim(Osoby.miasto)
                Else
                    kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) _
                    & " " & Osoby.godzinaur & "-" & Osoby.minutyur & " " & Trim(Osoby.miasto)
                End If
                If System.IO.File.Exists(kom) = True Then Kill(kom)
            End If
            ' k_i2 walks the old record numbers and l_i2 the next free slot in the copy. spis0
            ' starts empty so that it captures the first kept record.
            k_i2 = 1 : l_i2 = 1 : spis0 = "" : Osoby = objO
            Do Until k_i2 > OstatniRecord
                ' Every record except the selected one is copied. With 5 records and record 3
                ' deleted, old records 1, 2, 4, 5 land in slots 1 to 4.
                If k_i2 <> ObecnyRecord Then
                    FileGet(BazaNum, objO, k_i2) : Osoby = objO
                    ' The display line uses the same "  [n]" ending that the top of the handler
                    ' parses, but with the old number k_i2.
                    spis1 = Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & " " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & "  " & Trim(Osoby.miasto) _
                            & "    " & Trim(Osoby.stopnieDlug) & "°" & Trim(Osoby.minutyDlug) & "'" & Trim(Osoby.dlugGeog) & " " & Trim(Osoby.stopnieSzer) & "°" & Trim(Osoby.minutySzer) & "'" & Trim(Osoby.szerGeog) & "  [" & Trim(CStr(k_i2)) & "]"
                    objOsOut.nazwisko = Osoby.nazwisko : objOsOut.imie = Osoby.imie : objOsOut.plec = Osoby.plec : objOsOut.dzienur = Osoby.dzienur : objOsOut.miesiacur = Osoby.miesiacur
                    objOsOut.rokur = Osoby.rokur : objOsOut.godzinaur = Osoby.godzinaur : objOsOut.minutyur = Osoby.minutyur : objOsOut.sekundyur = Osoby.sekundyur
                    objOsOut.miasto = Osoby.miasto : objOsOut.panstwo = Osoby.panstwo : objOsOut.stopnieDlug = Osoby.stopnieDlug
                    objOsOut.minutyDlug = Osoby.minutyDlug : objOsOut.dlugGeog = Osoby.dlugGeog : objOsOut.stopnieSzer = Osoby.stopnieSzer : objOsOut.minutySzer = Osoby.minutySzer
                    objOsOut.szerGeog = Osoby.szerGeog : objOsOut.strefa = Osoby.strefa : objOsOut.slonce = Osoby.slonce : objOsOut.ksiezyc = Osoby.ksiezyc
                    objOsOut.merkury = Osoby.merkury : objOsOut.wenus = Osoby.wenus : objOsOut.mars = Osoby.mars : objOsOut.ceres = Osoby.ceres : objOsOut.jowisz = Osoby.jowisz : objOsOut.saturn = Osoby.saturn
                    objOsOut.uran = Osoby.uran : objOsOut.neptun = Osoby.neptun : objOsOut.pluton = Osoby.pluton : objOsOut.eris = Osoby.eris : objOsOut.wezel = Osoby.wezel : objOsOut.lilith = Osoby.lilith
                    objOsOut.chiron = Osoby.chiron : objOsOut.dom1 = Osoby.dom1 : objOsOut.dom2 = Osoby.dom2 : objOsOut.dom3 = Osoby.dom3 : objOsOut.dom4 = Osoby.dom4 : objOsOut.dom5 = Osoby.dom5
                    objOsOut.dom6 = Osoby.dom6 : objOsOut.sysdom = Osoby.sysdom : objOsOut.koment = Osoby.koment : objOsOut.uni = Osoby.uni
                    FilePut(wKoszu, objOsOut, l_i2) : If spis0 = "" Then spis0 = spis1
                    l_i2 = l_i2 + 1
                End If
                k_i2 = k_i2 + 1
            Loop
            ' BazaNum is closed first because it holds the file being deleted. It is reopened
            ' after the rename so the form keeps reading the shorter file through the same number,
            ' and LastRecord is recounted from it.
            FileClose(BazaNum) : Kill(Application.StartupPath & "\osoby\" & spistemat(0) & ".dat") : FileClose(wKoszu) : wKoszu = 0 : Rename(Application.StartupPath & "\roboczy.dat", Application.StartupPath & "\osoby\" & spistemat(0) & ".dat")
            LastRecord = CShort((FileLen(Application.StartupPath & "\osoby\" & spistemat(0) & ".dat")) / 270)
            FileOpen(BazaNum, Application.StartupPath & "\osoby\" & spistemat(0) & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            ' The list is emptied before the closing calls, which then run against the rewritten
            ' file.
            cboOsoby.Items.Clear()
            ' The message names both files only when the collective file was actually rewritten.
            If LCase(spistemat(0)) <> "zbiorczy" And obOsoba Then
                MsgBox("Dane horoskopowe " & nazwisko & " zostały usunięte z plików " & spistemat(0) & ".dat i zbiorczy.dat", MsgBoxStyle.Information, "Usunięcie danych horoskopowych")
            Else
                MsgBox("Dane horoskopowe " & nazwisko & " zostały usunięte z pliku " & spistemat(0) & ".dat", MsgBoxStyle.Information, "Usunięcie danych horoskopowych")
            End If
            schowajMiasto() : schowajOsobe() : WczytSpisOsob()
        End If
        Cursor = Cursors.Default
    End Sub

''' <summary>
''' Resets ctr and tabele, then undoes the extras opened for the current horoskop mode.
''' </summary>
Private Sub cmdWyjscie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWyjscie.Click
    ctr = 0 : tabele = 0
    ' Only the first matching branch acts. Exact mode names are tested before the suffix tests for
    ' "Mid" and "mundoskop". The mundoskop case closes no form and only hides a menu item.
    If horoskop = "figuryTranzyt" Then
        frmFiguryTranzytowe.Close()
    ElseIf horoskop = "progrPryZod" Or horoskop = "progrPryRze" Or horoskop = "progrPryFie" Then
        frmProgresje.Close()
    ElseIf horoskop = "wedyjska" Then
        ' The wedyjska mode also calls powzodiak after its form closes.
        frmWedyjska.Close() : powzodiak()
    ElseIf Strings.Right(horoskop, 3) = "Mid" Then
        frmMidpunkty.Close()
    ElseIf horoskop = "arabskieTab" Then
        frmArabskie.Close()
    ElseIf Strings.Right(horoskop, 9) = "mundoskop" Then
        frmAstrolog.mnuPokazGwiazdy.Visible = False
    End If
    linHarmoniczne.Visible = False : Me.Hide()
    frmAstrolog.menuHarmon.Visible = False
    ' This chain is separate from the mode chain above. When gwiazda(0) is True, the profection
    ' menus are left as they are.
    If gwiazda(0) = True Then
        frmGwiazdOpis.Close()
    ElseIf Strings.Left(horoskop, 6) = "profek" Then
        frmAstrolog.mnuHorProfek.Visible = False : frmAstrolog.mnuSolProfek.Visible = False
    End If
    ' Both size assignments belong to the single-line If, so the window is resized only when lupka
    ' is not True.
    If lupka <> True Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
    ' The menu is reloaded last, after this form is hidden and the other windows are closed.
    wczytajMenu(1)
End Sub
End Class
