' Handles the OK button of the people list form: it saves an edited entry when korekta is 1 or
' deletes one when korekta is 2, in the list file named by spis0, which is stored as 270-byte
' random-access records under the osoby folder. An edit recomputes decimal coordinates and, unless
' the record's house system is "B", the six house cusps. It then replaces the entry's comment text
' file and overwrites the record in place. A deletion copies every other record into roboczy.dat
' and renames that file over the list, after optionally removing matching entries from
' zbiorczy.dat the same way. The grid and menu are then rebuilt from the file and the form returns
' to browse state; the Demo list refuses both operations.
Partial Public Class frmOsoby
    ''' <summary>
    ''' The shared state must already be set when this runs: korekta chosen, BazaNum open on the
    ''' list file, and Osoby holding the selected entry.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        Dim pomOsoby, objOC As OsobyInfo
        Dim lptDta As Short
        Dim FileNumPom, jj As Byte
        ' Both operations are refused for the list named "Demo"; a korekta of 0 skips straight to
        ' resetting the form.
        If korekta > 0 And spis0 <> "Demo" Then
            CurrentRecord = txtRecord.Text
            AktualnyRecord = CurrentRecord
            If korekta = 1 Then
                If MsgBox("Czy na pewno chcesz skorygować dane horoskopowe" & vbNewLine & " " & Trim(txtImie.Text) & " " & Trim(txtNazwisko.Text) & " " & "w spisie " & spis0 & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Spis danych horoskopowych") = MsgBoxResult.Yes Then
                    ' The path is built before the name, surname and city below are overwritten,
                    ' so it names the entry's existing comment file, which is deleted further
                    ' down.
                    kom = Application.StartupPath & "\koment\" & (Trim(Osoby.nazwisko)) & " " & (Trim(Osoby.imie)) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & Trim(Osoby.miasto)
                    ' The wait cursor is reset both on the validation exit and in the shared
                    ' refresh after the edit.
                    Me.Cursor = Windows.Forms.Cursors.WaitCursor
                    bw = "*"
                    ' In VB an empty string compares equal to Nothing, so blank city or country
                    ' text aborts the edit before anything is written.
                    If txtMiejscowosc.Text = Nothing Or txtPanstwo.Text = Nothing Then
                        MsgBox("Uzupełnij dane miejscowości", +vbExclamation, "Korekta danych horoskopowych")
                        Me.Cursor = Windows.Forms.Cursors.Default
                        If txtMiejscowosc.Text = Nothing Then txtMiejscowosc.Focus() Else txtPanstwo.Focus()
                        Exit Sub
                    End If
                    ' Empty boxes are filled with spaces, and the boxes themselves are updated, so
                    ' Osoby never receives an empty string.
                    If txtImie.Text = Nothing Then
                        txtImie.Text = Space(25)
                    End If
                    Osoby.imie = txtImie.Text
                    If txtNazwisko.Text = Nothing Then
                        txtNazwisko.Text = Space(25)
                    End If
                    Osoby.nazwisko = txtNazwisko.Text
                    If txtPlec.Text = Nothing Then
                        txtPlec.Text = " "
                    End If
                    Osoby.plec = txtPlec.Text
                    If txtMiejscowosc.Text = Nothing Then
                        txtMiejscowosc.Text = Space(24)
                    End If
                    Osoby.miasto = txtMiejscowosc.Text
                    If txtPanstwo.Text = Nothing Then
                        txtPanstwo.Text = Space(24)
                    End If
                    Osoby.panstwo = txtPanstwo.Text
                    ' The stored birth date, time, zone and place are copied into the module-level
                    ' variables that are set before czasgw and the house routines are called.
                    d = Osoby.dzienur
                    m = Osoby.miesiacur
                    y = Osoby.rokur
                    g = Osoby.godzinaur
                    f = Osoby.minutyur
                    skd = Osoby.sekundyur
                    sc = Trim(Osoby.strefa)
                    mt = Trim(Osoby.miasto)
                    l1m = Osoby.stopnieDlug
                    l2m = Osoby.minutyDlug
                    b1m = Osoby.stopnieSzer
                    b2m = Osoby.minutySzer
                    dg = Osoby.dlugGeog
                    sg = Osoby.szerGeog
                    ' Degrees and minutes become decimal degrees, with west longitude and south
                    ' latitude negated; for example, 21°30' W gives -21.5.
                    lm = l1m + l2m / 60
                    If dg = "W" Then
                        lm = -lm
                    End If
                    bm = b1m + b2m / 60
                    If sg = "S" Then
                        bm = -bm
                    End If
                    ' A stored system of "B" means no houses, and bezdom "t" skips the cusp
                    ' calculation. Otherwise the combo text is used, falling back to sysd, and
                    ' mapped to a code: "Równe od Asc" → a, "Równe od MC" → m, "Całodobowe" → c,
                    ' anything else → n.
                    If Osoby.sysdom = "B" Then
                        bezdom = "t"
                    Else
                        If cboDomy.Text <> "" Then
                            sd = cboDomy.Text
                        Else
                            sd = sysd
                        End If
                        If sd = "Równe od Asc" Then
                            bezdom = "a"
                        ElseIf sd = "Równe od MC" Then
                            bezdom = "m"
                        ElseIf sd = "Całodobowe" Then
                            bezdom = "c"
                        Else
                            bezdom = "n"
                        End If
                    End If
                    ' lw is "r" only while the calculation runs and is set to "x" right after it.
                    lw = "r"
                    typ = 1
                    czasgw()
                    ' For each of the six cusps, x0 is loaded from x(i) before wyliczpozy(i); the
                    ' results are read back from plan(1..6) and stored with the chosen system
                    ' name.
                    If bezdom <> "t" Then
                        domy("")
                        For i = 1 To 6
                            x0 = x(i)
                            wyliczpozy((i))
                        Next

                        Osoby.sysdom = sd
                        Osoby.dom1 = plan(1)
                        Osoby.dom2 = plan(2)
                        Osoby.dom3 = plan(3)
                        Osoby.dom4 = plan(4)
                        Osoby.dom5 = plan(5)
                        Osoby.dom6 = plan(6)
                    End If
                    lw = "x"
                    ' The old comment file is removed only when the record is flagged "t", using
                    ' the path built from the pre-edit name and city.
                    If Osoby.koment = "t" Then
                        If FileLen(kom) > 0 Then
                            Kill(kom)
                        End If
                    End If
                    ' The new comment is written under a path rebuilt from the updated fields, so
                    ' changing the name or city also moves the comment file. Any handle still open
                    ' in FileNum is closed first, and FileNum is reset to 0 afterwards.
                    If txtKomentarz.Text <> "" Then
                        If FileNum > 0 Then FileClose(FileNum)
                        FileNum = FreeFile()
                        kom = Application.StartupPath + "\koment\" & (Trim(Osoby.nazwisko)) & " " & (Trim(Osoby.imie)) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & Trim(Osoby.miasto)
                        SprawdzKom()
                        FileOpen(FileNum, kom, OpenMode.Output)
                        PrintLine(FileNum, (txtKomentarz.Text))
                        Osoby.koment = "t"
                        FileClose(FileNum)
                        FileNum = 0
                    Else
                        Osoby.koment = "n"
                    End If
                    ' The record is overwritten at its own number, so the file length and the
                    ' numbering of all other entries stay the same.
                    FilePut(BazaNum, Osoby, CurrentRecord)
                Else
                    ' Declining leaves the record untouched, locks the edit fields and clears
                    ' korekta, so no success message is shown after the grid reload.
                    txtImie.ReadOnly = True
                    txtNazwisko.ReadOnly = True
                    txtPlec.ReadOnly = True
                    txtMiejscowosc.ReadOnly = True
                    txtPanstwo.ReadOnly = True
                    txtKomentarz.ReadOnly = True
                    cboDomy.Enabled = False
                    korekta = 0
                End If
                ij = dgvOsoby.CurrentRow.Cells("id").Value
            ElseIf korekta = 2 Then
                If MsgBox("Czy na pewno chcesz usunąć dane horoskopowe" & vbNewLine & " " & Trim(txtNazwisko.Text) & " " & Trim(txtImie.Text) & " ze spisu " & " " & spis0 & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Spis danych horoskopowych") = MsgBoxResult.Yes Then

                    ' The record count is the file length divided by the 270-byte record size; for
                    ' example, 2700 bytes gives 10 records.
                    LastRecord = FileLen(Application.StartupPath + "\osoby\" & spis0 & ".dat") / 270
                    If LastRecord = 0 Then
                        MsgBox(Application.StartupPath + "\osoby\" & spis0 & ".dat" + " jest pusty")
                        Exit Sub
                    End If
                    ' The name is lower-cased before the comparison, so the aggregate list itself,
                    ' in any casing, skips the second prompt.
                    If LCase(spis0) <> "zbiorczy" Then
                        If (MsgBox("Czy dane horoskopowe " & Trim(txtNazwisko.Text) & " " & Trim(txtImie.Text) & " chcesz usunąć również ze spisu zbiorczego ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "USUWANIE DANYCH HOROSKOPOWYCH") = MsgBoxResult.Yes) Then

                            OstatniRecord = FileLen(Application.StartupPath & "\osoby\zbiorczy.dat") / 270
                            If OstatniRecord > 0 Then
                                If FileNumPom > 0 Then FileClose(FileNumPom)
                                FileNumPom = FreeFile()
                                ' roboczy.dat is a scratch file with the same 270-byte records; it
                                ' is later renamed over the file being filtered.
                                FileOpen(FileNumPom, Application.StartupPath & "\roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
                                lptDta = 1 : recnum = 0

                                If jj > 0 Then FileClose(jj)
                                jj = FreeFile()
                                FileOpen(jj, Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)


                                ' The selected record is reloaded from disk, so the match below
                                ' uses the stored values rather than the form's text boxes.
                                FileGet(BazaNum, objO, CurrentRecord)

                                Osoby = (objO)

                                ' Only these 18 birth, place and zone fields identify the entry;
                                ' the planet, house, comment and uni fields are not compared.
                                pomOsoby.nazwisko = Osoby.nazwisko
                                pomOsoby.imie = Osoby.imie
                                pomOsoby.plec = Osoby.plec
                                pomOsoby.dzienur = Osoby.dzienur
                                pomOsoby.miesiacur = Osoby.miesiacur
                                pomOsoby.rokur = Osoby.rokur
                                pomOsoby.godzinaur = Osoby.godzinaur
                                pomOsoby.minutyur = Osoby.minutyur
                                pomOsoby.sekundyur = Osoby.sekundyur
                                pomOsoby.miasto = Osoby.miasto
                                pomOsoby.panstwo = Osoby.panstwo
                                pomOsoby.stopnieDlug = Osoby.stopnieDlug
                                pomOsoby.minutyDlug = Osoby.minutyDlug
                                pomOsoby.dlugGeog = Osoby.dlugGeog
                                pomOsoby.stopnieSzer = Osoby.stopnieSzer
                                pomOsoby.minutySzer = Osoby.minutySzer
                                pomOsoby.szerGeog = Osoby.szerGeog
                                pomOsoby.strefa = Osoby.strefa

                                ' Every record of zbiorczy.dat equal on all the key fields is
                                ' dropped, duplicates included, and the rest are written at
                                ' consecutive recnum positions in their original order. For
                                ' example, with 4 records where the 2nd matches, records 1, 3 and
                                ' 4 become 1, 2 and 3.
                                Do While lptDta <= OstatniRecord
                                    FileGet(jj, objO, lptDta)

                                    Osoby = (objO)
                                    If Not (pomOsoby.nazwisko = Osoby.nazwisko And pomOsoby.imie = Osoby.imie And
                                            pomOsoby.plec = Osoby.plec And pomOsoby.dzienur = Osoby.dzienur And
                                            pomOsoby.miesiacur = Osoby.miesiacur And pomOsoby.rokur = Osoby.rokur And
                                            pomOsoby.godzinaur = Osoby.godzinaur And pomOsoby.minutyur = Osoby.minutyur And
                                            pomOsoby.sekundyur = Osoby.sekundyur And pomOsoby.miasto = Osoby.miasto And
                                            pomOsoby.panstwo = Osoby.panstwo And pomOsoby.stopnieDlug = Osoby.stopnieDlug And
                                            pomOsoby.minutyDlug = Osoby.minutyDlug And pomOsoby.dlugGeog = Osoby.dlugGeog And
                                            pomOsoby.stopnieSzer = Osoby.stopnieSzer And pomOsoby.minutySzer = Osoby.minutySzer And
                                            pomOsoby.szerGeog = Osoby.szerGeog And pomOsoby.strefa = Osoby.strefa) Then
                                        ' The record is copied field by field into objOC, which is
                                        ' then written to the scratch file.
                                        objOC.nazwisko = Osoby.nazwisko
                                        objOC.imie = (Osoby.imie)
                                        objOC.plec = Osoby.plec
                                        objOC.dzienur = Osoby.dzienur
                                        objOC.miesiacur = Osoby.miesiacur
                                        objOC.rokur = Osoby.rokur
                                        objOC.godzinaur = Osoby.godzinaur
                                        objOC.minutyur = Osoby.minutyur
                                        objOC.sekundyur = Osoby.sekundyur
                                        objOC.miasto = Osoby.miasto
                                        objOC.panstwo = Osoby.panstwo
                                        objOC.stopnieDlug = Osoby.stopnieDlug
                                        objOC.minutyDlug = Osoby.minutyDlug
                                        objOC.dlugGeog = Osoby.dlugGeog
                                        objOC.stopnieSzer = Osoby.stopnieSzer
                                        objOC.minutySzer = Osoby.minutySzer
                                        objOC.szerGeog = Osoby.szerGeog
                                        objOC.strefa = Osoby.strefa
                                        objOC.slonce = Osoby.slonce
                                        objOC.ksiezyc = Osoby.ksiezyc
                                        objOC.merkury = Osoby.merkury
                                        objOC.wenus = Osoby.wenus
                                        objOC.mars = Osoby.mars
                                        objOC.ceres = Osoby.ceres
                                        objOC.jowisz = Osoby.jowisz
                                        objOC.saturn = Osoby.saturn
                                        objOC.uran = Osoby.uran
                                        objOC.neptun = Osoby.neptun
                                        objOC.pluton = Osoby.pluton
                                        objOC.eris = Osoby.eris
                                        objOC.wezel = Osoby.wezel
                                        objOC.lilith = Osoby.lilith
                                        objOC.chiron = Osoby.chiron
                                        objOC.dom1 = Osoby.dom1
                                        objOC.dom2 = Osoby.dom2
                                        objOC.dom3 = Osoby.dom3
                                        objOC.dom4 = Osoby.dom4
                                        objOC.dom5 = Osoby.dom5
                                        objOC.dom6 = Osoby.dom6
                                        objOC.sysdom = Osoby.sysdom
                                        objOC.koment = Osoby.koment
                                        objOC.uni = Osoby.uni
                                        recnum += 1
                                        FilePut(FileNumPom, objOC, recnum)
                                    End If
                                    lptDta += 1
                                Loop
                                ' Both handles are closed before zbiorczy.dat is deleted and
                                ' replaced by the filtered scratch file.
                                FileClose(jj)
                                jj = 0
                                Kill(Application.StartupPath & "\osoby\zbiorczy.dat")
                                FileClose(FileNumPom)
                                FileNumPom = 0
                                Rename(Application.StartupPath & "\roboczy.dat", Application.StartupPath & "\osoby\zbiorczy.dat")
                            End If
                        End If
                    End If

                    ' The comment file path is built from the fields currently held in Osoby.
                    If Osoby.koment = "t" Then
                        Kill(Application.StartupPath + "\koment\" & (Trim(Osoby.nazwisko)) & " " & (Trim(Osoby.imie)) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & "-" & Osoby.sekundyur & " " & (Trim(Osoby.miasto)))
                    End If

                    ' The entry being removed is reloaded from the current list by its record
                    ' number.
                    FileGet(BazaNum, objO, AktualnyRecord)

                    Osoby = (objO)

                    If FileNumPom > 0 Then FileClose(FileNumPom)
                    FileNumPom = FreeFile()
                    FileOpen(FileNumPom, Application.StartupPath & "\roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
                    ' lptDta is the output position; it is incremented before each write, so the
                    ' kept records fill positions 1, 2, 3 and so on.
                    lptDta = 0

                    LastRecord = FileLen(Application.StartupPath + "\osoby\" & spis0 & ".dat") / 270

                    ' Every record except AktualnyRecord is copied, so the later records shift
                    ' down by one; with 5 records, deleting the 3rd writes 1, 2, 4 and 5 as 1 to
                    ' 4.
                    For i As Short = 1 To LastRecord
                        If i <> AktualnyRecord Then
                            lptDta += 1
                            FileGet(BazaNum, objO, i)

                            Osoby = (objO)
                            objOC.nazwisko = Osoby.nazwisko
                            objOC.imie = Osoby.imie
                            objOC.plec = Osoby.plec
                            objOC.dzienur = Osoby.dzienur
                            objOC.miesiacur = Osoby.miesiacur
                            objOC.rokur = Osoby.rokur
                            objOC.godzinaur = Osoby.godzinaur
                            objOC.minutyur = Osoby.minutyur
                            objOC.sekundyur = Osoby.sekundyur
                            objOC.miasto = Osoby.miasto
                            objOC.panstwo = Osoby.panstwo
                            objOC.stopnieDlug = Osoby.stopnieDlug
                            objOC.minutyDlug = Osoby.minutyDlug
                            objOC.dlugGeog = Osoby.dlugGeog
                            objOC.stopnieSzer = Osoby.stopnieSzer
                            objOC.minutySzer = Osoby.minutySzer
                            objOC.szerGeog = Osoby.szerGeog
                            objOC.strefa = Osoby.strefa
                            objOC.slonce = Osoby.slonce
                            objOC.ksiezyc = Osoby.ksiezyc
                            objOC.merkury = Osoby.merkury
                            objOC.wenus = Osoby.wenus
                            objOC.mars = Osoby.mars
                            objOC.ceres = Osoby.ceres
                            objOC.jowisz = Osoby.jowisz
                            objOC.saturn = Osoby.saturn
                            objOC.uran = Osoby.uran
                            objOC.neptun = Osoby.neptun
                            objOC.pluton = Osoby.pluton
                            objOC.eris = Osoby.eris
                            objOC.wezel = Osoby.wezel
                            objOC.lilith = Osoby.lilith
                            objOC.chiron = Osoby.chiron
                            objOC.dom1 = Osoby.dom1
                            objOC.dom2 = Osoby.dom2
                            objOC.dom3 = Osoby.dom3
                            objOC.dom4 = Osoby.dom4
                            objOC.dom5 = Osoby.dom5
                            objOC.dom6 = Osoby.dom6
                            objOC.sysdom = Osoby.sysdom
                            objOC.koment = Osoby.koment
                            objOC.uni = Osoby.uni
                            FilePut(FileNumPom, objOC, lptDta)
                        End If
                    Next
                    FileClose(FileNumPom)
                    FileNumPom = 0

                    ' BazaNum is zeroed after closing so that the refresh below reopens the
                    ' renamed list file.
                    FileClose(BazaNum)
                    BazaNum = 0
                    Kill(Application.StartupPath & "\osoby\" & spis0 & ".dat")
                    Rename(Application.StartupPath & "\roboczy.dat", Application.StartupPath & "\osoby\" & spis0 & ".dat")
                Else
                    ' A declined deletion clears korekta, so no message follows the reload.
                    korekta = 0
                End If
                ' After a deletion or a declined one, ij is set to 1; after an edit it holds the
                ' current row's id cell.
                ij = 1
            End If

            ' The edit and delete paths share this refresh, which rebuilds the grid and the menu
            ' from whatever the file now holds.
            Me.Cursor = Windows.Forms.Cursors.Default
            wyraz = ""
            dgvOsoby.Rows.Clear()
            ToolStripOsoby.Items.Clear()
            ' The count is taken again because a deletion shortens the file; it may now be 0,
            ' which leaves the grid empty.
            LastRecord = FileLen(Application.StartupPath + "\osoby\" & spis0 & ".dat") / 270
            wiersznum = LastRecord

            ' The list file is reopened only when the deletion closed it; after an edit the
            ' existing handle is reused.
            If BazaNum = 0 Then
                BazaNum = FreeFile()
                FileOpen(BazaNum, Application.StartupPath + "\osoby\" & spis0 & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            End If

            konwert = 0
            For k As Short = 1 To LastRecord
                FileGet(BazaNum, objO, k)
                Osoby = (objO)
                ' The record number is right-aligned in four characters, for example 7 becomes "
                ' 7".
                lp = Space(4 - Len(Trim(k.ToString))) + Trim(k.ToString)
                ' korygujSpis runs on each record after it is loaded into Osoby and before its row
                ' is built, so the row shows Osoby as left by that call.
                korygujSpis()
                ' The date is shown as year.month.day. Most planet columns are cut to 6
                ' characters, while slonce, ksiezyc, dom1, wezel and lilith are shown whole.
                dgvOsoby.Rows.Add(lp, Trim(Osoby.imie), Trim(Osoby.nazwisko), Trim(Osoby.plec),
                                  Trim(Osoby.rokur) & "." & Osoby.miesiacur & "." & Osoby.dzienur & " " & Osoby.godzinaur & ":" & Osoby.minutyur & ":" & Osoby.sekundyur,
                                  Trim(Osoby.miasto), Trim(Osoby.panstwo), Osoby.slonce, Osoby.ksiezyc,
                                  Microsoft.VisualBasic.Left((Osoby.merkury), 6), Microsoft.VisualBasic.Left((Osoby.wenus), 6), Microsoft.VisualBasic.Left((Osoby.mars), 6),
                                  Microsoft.VisualBasic.Left((Osoby.ceres), 6), Microsoft.VisualBasic.Left((Osoby.jowisz), 6), Microsoft.VisualBasic.Left((Osoby.saturn), 6),
                                  Microsoft.VisualBasic.Left((Osoby.uran), 6), Microsoft.VisualBasic.Left((Osoby.neptun), 6), Microsoft.VisualBasic.Left((Osoby.pluton), 6),
                                  Microsoft.VisualBasic.Left((Osoby.eris), 6), Osoby.dom1, wyraz5, Osoby.wezel,
                                  Osoby.lilith, Microsoft.VisualBasic.Left((Osoby.chiron), 6))
                ' CInt ignores the leading spaces of lp, so "   7" sets the height of row index 6,
                ' the row just added.
                dgvOsoby.Rows(CInt(lp) - 1).Height = 21 * skalaX
                ' Each menu item ends with the record number in brackets, the same number used for
                ' FileGet.
                ToolStripOsoby.Items.Add(Trim(Osoby.nazwisko) + "   " + Trim(Osoby.imie) + "   " + Osoby.dzienur & "." & Osoby.miesiacur & "." & Trim(Osoby.rokur) + "  " + Osoby.godzinaur + ":" + Osoby.minutyur + ":" + Osoby.sekundyur + "   " + Trim(Osoby.miasto) + "  " + "[" & Trim(k.ToString) & "]")
            Next

            ' korekta is still 1 or 2 only when the operation was confirmed, and this method
            ' leaves it set after success.
            If korekta = 1 Then
                txtImie.ReadOnly = True
                txtNazwisko.ReadOnly = True
                txtPlec.ReadOnly = True
                txtMiejscowosc.ReadOnly = True
                txtPanstwo.ReadOnly = True
                txtKomentarz.ReadOnly = True
                cboDomy.Enabled = False
                MsgBox("Dane horoskopowe" & " " & Trim(txtNazwisko.Text) & " " & Trim(txtImie.Text) & vbNewLine & " zostały skorygowane", vbInformation, "Spis danych horoskopowych " + spis0)
            ElseIf korekta = 2 Then
                MsgBox("Dane horoskopowe" & " " & Trim(txtNazwisko.Text) & " " & Trim(txtImie.Text) & vbNewLine & " zostały usunięte", MsgBoxStyle.Information, "Spis danych horoskopowych " + spis0)
                ' An extra notice is shown when the deletion removed the last entry.
                If LastRecord = 0 Then
                    MsgBox("Spis danych horoskopowych jest pusty", MsgBoxStyle.Information, "Spis danych horoskopowych " + spis0)
                End If
            End If

        ElseIf korekta > 0 And spis0 = "Demo" Then

            ' For the Demo list, korekta and konwert are cleared, so the form simply returns to
            ' browse state.
            MsgBox("Danych horoskopowych w spisie Demo nie można ani usuwać, ani zmieniać", MsgBoxStyle.Information, "Spis danych horoskopowych " + spis0)
            konwert = 0
            korekta = 0
            wyraz = ""
        End If

        ' Colours, the combo box and the buttons are reset on every path, leaving browse mode with
        ' Delete, Change and Search enabled and OK disabled.
        txtRecord.BackColor = wybraneDane
        txtImie.BackColor = wybraneDane
        txtNazwisko.BackColor = wybraneDane
        txtData.BackColor = Color.White
        txtPlec.BackColor = wybraneDane
        txtMiejscowosc.BackColor = wybraneMiasta
        txtPanstwo.BackColor = wybraneMiasta
        txtWspolrzedne.BackColor = wybraneMiasta
        txtStrefa.BackColor = wybraneMiasta
        txtKomentarz.BackColor = wybraneDane
        cboDomy.BackColor = wybraneDane
        cboDomy.Enabled = False
        ' wyswietlOsobe is called after the reload, so the shown details follow the rebuilt list.
        wyswietlOsobe()
        konwersjaSpisu = True
        cmdPrzegladaj.Enabled = False
        cmdOK.Enabled = False
        cmdUsun.Enabled = True
        cmdZmien.Enabled = True
        cmdSzukaj.Enabled = True
        cboDomy.Enabled = False
    End Sub
End Class
