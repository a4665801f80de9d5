' Handles the buttons of a form that works on two person lists, A and B, side by side: copying,
' moving and deleting ranges of records, editing one record's personal data, cancelling an
' operation and closing the form. Each operation button first calls sprawdzPrzyciski and then
' refuses to start while korekta is non-zero, so only one operation is open at a time. The list
' worked on is A when optSpisA is checked and B otherwise; its fields take the clicked button's
' colour and the main window title names the operation and the lists. The range operations also
' show the from/to pickers, preset them to the record on screen and call ZaznaczRedA or
' ZaznaczRedB. Cancel returns the checked list to browsing colours and read-only fields, and
' closing reopens the current list file as the working database before showing the menu.
Partial Public Class frmBazy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Code of the operation in progress, set by the handlers below: 0 none, 1 personal-data edit,
    ''' 2 copy, 3 delete, 4 move. Any non-zero value makes the operation buttons exit early and lets
    ''' Cancel go ahead.
    ''' </summary>
    Dim korekta As Byte
    ''' <summary>
    ''' Set to True when a range operation (copy, delete or move) starts; the edit handler leaves it
    ''' as it is.
    ''' </summary>
    Dim klik As Boolean
#Region "Kopiowanie rekordów pomiędzy spisami"
    Private Sub cmdKopiujRekord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKopiujRekord.Click
        Call sprawdzPrzyciski() ' uwzględniamy wstawki tylko jako samodzielną, indywidualną operację
        ' The test runs after sprawdzPrzyciski, so it sees korekta as that call leaves it; while
        ' any operation is open the click does nothing at all.
        If korekta > 0 Then Exit Sub
        ' Only the side being worked on is tinted, A when optSpisA is checked and B in every other
        ' case. The title names the source list first, so with A checked records go from spisA
        ' into spisB, and with B checked the other way round.
        If optSpisA.Checked Then
            txtRecordA.BackColor = cmdKopiujRekord.BackColor
            txtImieA.BackColor = cmdKopiujRekord.BackColor
            txtNazwiskoA.BackColor = cmdKopiujRekord.BackColor
            txtDataA.BackColor = cmdKopiujRekord.BackColor
            txtCzasA.BackColor = cmdKopiujRekord.BackColor
            txtPlecA.BackColor = cmdKopiujRekord.BackColor
            txtMiastoA.BackColor = cmdKopiujRekord.BackColor
            txtPanstwoA.BackColor = cmdKopiujRekord.BackColor
            txtDlugoscA.BackColor = cmdKopiujRekord.BackColor
            txtSzerokoscA.BackColor = cmdKopiujRekord.BackColor
            txtStrefaA.BackColor = cmdKopiujRekord.BackColor
            txtKomentarzA.BackColor = cmdKopiujRekord.BackColor
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   K O P I O W A N I E   R E K O R D Ó W   Z E   S P I S U """ & spisA & """ D O   S P I S U """ & spisB & """"

        Else
            txtRecordB.BackColor = cmdKopiujRekord.BackColor
            txtImieB.BackColor = cmdKopiujRekord.BackColor
            txtNazwiskoB.BackColor = cmdKopiujRekord.BackColor
            txtDataB.BackColor = cmdKopiujRekord.BackColor
            txtCzasB.BackColor = cmdKopiujRekord.BackColor
            txtPlecB.BackColor = cmdKopiujRekord.BackColor
            txtMiastoB.BackColor = cmdKopiujRekord.BackColor
            txtPanstwoB.BackColor = cmdKopiujRekord.BackColor
            txtDlugoscB.BackColor = cmdKopiujRekord.BackColor
            txtSzerokoscB.BackColor = cmdKopiujRekord.BackColor
            txtStrefaB.BackColor = cmdKopiujRekord.BackColor
            txtKomentarzB.BackColor = cmdKopiujRekord.BackColor
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   K O P I O W A N I E   R E K O R D Ó W   Z E   S P I S U """ & spisB & """ D O   S P I S U """ & spisA & """"
        End If
        ' 2 marks a copy; from here on the other operation buttons stop at their korekta test
        ' until the value goes back to 0.
        korekta = 2
        klik = True
        ' The range controls take the copy button's colour so they visibly belong to this
        ' operation, then are made visible for choosing which records it covers.
        numOd.BackColor = cmdKopiujRekord.BackColor
        numDo.BackColor = cmdKopiujRekord.BackColor
        cmdZaznacz.BackColor = cmdKopiujRekord.BackColor
        lblOd.Visible = True
        lblDo.Visible = True
        numOd.Visible = True
        numDo.Visible = True
        cmdZaznacz.Visible = True
        If optSpisA.Checked Then
            ' An empty record box leaves the pickers at their previous values. Otherwise the text
            ' is converted to a number, so it has to be numeric and lie within the pickers'
            ' minimum and maximum. Example: record 7 on screen sets both ends to 7, a range of one
            ' record.
            If txtRecordA.Text <> Nothing Then
                numOd.Value = txtRecordA.Text
                numDo.Value = txtRecordA.Text
            End If
        Else
            If txtRecordB.Text <> Nothing Then
                numOd.Value = txtRecordB.Text
                numDo.Value = txtRecordB.Text
            End If
        End If
        ' The marking routine is called last, after the tint, korekta and the preset pickers are
        ' in place. With ElseIf, neither routine runs if neither option is checked, while the tint
        ' branch above treats that case as list B.
        If optSpisA.Checked Then
            Call ZaznaczRedA()  ' to jest podprogram dla zaznaczania rekordów kolorami
        ElseIf optSpisB.Checked Then
            Call ZaznaczRedB()  ' to jest podprogram dla zaznaczania rekordów kolorami
        End If
    End Sub
#End Region
#Region "Usuwanie rekordów ze spisu"
    Private Sub cmdUsunRekord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUsunRekord.Click
        Call sprawdzPrzyciski() ' uwzględniamy wstawki tylko jako samodzielną, indywidualną operację
        ' Same guard as for copying: a delete cannot start while another operation is open.
        If korekta > 0 Then Exit Sub
        ' A delete touches one list only, so the title names just the checked list and not a
        ' target.
        If optSpisA.Checked Then
            txtRecordA.BackColor = cmdUsunRekord.BackColor
            txtImieA.BackColor = cmdUsunRekord.BackColor
            txtNazwiskoA.BackColor = cmdUsunRekord.BackColor
            txtDataA.BackColor = cmdUsunRekord.BackColor
            txtCzasA.BackColor = cmdUsunRekord.BackColor
            txtPlecA.BackColor = cmdUsunRekord.BackColor
            txtMiastoA.BackColor = cmdUsunRekord.BackColor
            txtPanstwoA.BackColor = cmdUsunRekord.BackColor
            txtDlugoscA.BackColor = cmdUsunRekord.BackColor
            txtSzerokoscA.BackColor = cmdUsunRekord.BackColor
            txtStrefaA.BackColor = cmdUsunRekord.BackColor
            txtKomentarzA.BackColor = cmdUsunRekord.BackColor
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   U S U W A N I E   R E K O R D Ó W  Z E   S P I S U   """ & spisA & """"
        Else
            txtRecordB.BackColor = cmdUsunRekord.BackColor
            txtImieB.BackColor = cmdUsunRekord.BackColor
            txtNazwiskoB.BackColor = cmdUsunRekord.BackColor
            txtDataB.BackColor = cmdUsunRekord.BackColor
            txtCzasB.BackColor = cmdUsunRekord.BackColor
            txtPlecB.BackColor = cmdUsunRekord.BackColor
            txtMiastoB.BackColor = cmdUsunRekord.BackColor
            txtPanstwoB.BackColor = cmdUsunRekord.BackColor
            txtDlugoscB.BackColor = cmdUsunRekord.BackColor
            txtSzerokoscB.BackColor = cmdUsunRekord.BackColor
            txtStrefaB.BackColor = cmdUsunRekord.BackColor
            txtKomentarzB.BackColor = cmdUsunRekord.BackColor
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   U S U W A N I E   R E K O R D Ó W   Z E   S P I S U   """ & spisB & """"
        End If
        ' 3 marks a delete; the remaining steps match the copy handler, tinted with the delete
        ' button's colour.
        korekta = 3
        klik = True
        numOd.BackColor = cmdUsunRekord.BackColor
        numDo.BackColor = cmdUsunRekord.BackColor
        cmdZaznacz.BackColor = cmdUsunRekord.BackColor
        lblOd.Visible = True
        lblDo.Visible = True
        numOd.Visible = True
        numDo.Visible = True
        cmdZaznacz.Visible = True
        ' Both ends start at the displayed record, under the same rule as for copying: skipped on
        ' an empty box, otherwise the text must convert to a number the pickers accept.
        If optSpisA.Checked Then
            If txtRecordA.Text <> Nothing Then
                numOd.Value = txtRecordA.Text
                numDo.Value = txtRecordA.Text
            End If
        Else
            If txtRecordB.Text <> Nothing Then
                numOd.Value = txtRecordB.Text
                numDo.Value = txtRecordB.Text
            End If
        End If
        If optSpisA.Checked Then
            Call ZaznaczRedA()  ' to jest podprogram dla zaznaczania rekordów kolorami
        ElseIf optSpisB.Checked Then
            Call ZaznaczRedB()  ' to jest podprogram dla zaznaczania rekordów kolorami
        End If
    End Sub
#End Region
#Region "Zmiana danych personalnych rekordów"
    Private Sub cmdZmienRekord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZmienRekord.Click
        Call sprawdzPrzyciski() ' uwzględniamy wstawki tylko jako samodzielną, indywidualną operację
        If korekta > 0 Then Exit Sub
        ' Only the six personal-data fields (first name, surname, sex, city, country, comment) are
        ' tinted and unlocked. Record number, date, time, longitude, latitude and zone are not
        ' touched here, so they keep their current read-only state.
        If optSpisA.Checked Then
            txtImieA.BackColor = cmdZmienRekord.BackColor
            txtNazwiskoA.BackColor = cmdZmienRekord.BackColor
            txtPlecA.BackColor = cmdZmienRekord.BackColor
            txtMiastoA.BackColor = cmdZmienRekord.BackColor
            txtPanstwoA.BackColor = cmdZmienRekord.BackColor
            txtKomentarzA.BackColor = cmdZmienRekord.BackColor
            txtImieA.ReadOnly = False
            txtNazwiskoA.ReadOnly = False
            txtPlecA.ReadOnly = False
            txtMiastoA.ReadOnly = False
            txtPanstwoA.ReadOnly = False
            txtKomentarzA.ReadOnly = False
            ' The title carries the trimmed record number, since an edit concerns just the record
            ' on screen.
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   K O R E K T A   R E K O R D U   " & Trim(txtRecordA.Text) & "   S P I S U   """ & spisA & """"
        Else
            txtImieB.BackColor = cmdZmienRekord.BackColor
            txtNazwiskoB.BackColor = cmdZmienRekord.BackColor
            txtPlecB.BackColor = cmdZmienRekord.BackColor
            txtMiastoB.BackColor = cmdZmienRekord.BackColor
            txtPanstwoB.BackColor = cmdZmienRekord.BackColor
            txtKomentarzB.BackColor = cmdZmienRekord.BackColor
            txtImieB.ReadOnly = False
            txtNazwiskoB.ReadOnly = False
            txtPlecB.ReadOnly = False
            txtMiastoB.ReadOnly = False
            txtPanstwoB.ReadOnly = False
            txtKomentarzB.ReadOnly = False
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   K O R E K T A   R E K O R D U   " & Trim(txtRecordB.Text) & "   S P I S U   """ & spisB & """"
        End If
        ' 1 marks an edit. Unlike the range operations it leaves klik alone and shows no pickers,
        ' because it works on the displayed record alone.
        korekta = 1
    End Sub
#End Region
#Region "Zamykanie ekranu masowej obróbki rekordów"
    Private Sub cmdZamknij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZamknij.Click
        FileClose(BazaANum) ' jeżeli spis A był już otwarty to go zamykamy
        ' A zero handle stands for a closed list; both handles are reset before a new file number
        ' is taken.
        BazaANum = 0
        FileClose(BazaBNum) ' jeżeli spis B był już otwarty to go zamykamy
        BazaBNum = 0
        ' FreeFile hands out a file number not in use, taken only after lists A and B have been
        ' closed.
        BazaNum = FreeFile()
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat" ' utworzenie rekordu bazy danych na podstawie aktualnego spisu
        ' Records are fixed at 270 bytes, and the count below divides by the same length.
        FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270) ' na tym w praktyce kończy się wybór osoby
        ' Record count from file size: a 2700-byte file gives 2700 / 270 = 10 records.
        LastRecord = FileLen(bazadat) / 270
        If LastRecord = 0 Then LastRecord = 1 ' na wypadek próby założenia nowego spisu bez uprzedniego wprowadzania osób
        ' Browsing of the reopened list starts again at the first record.
        CurrentRecord = 1
        ' The form closes and the main window hides before wczytajMenu(1) runs, so the menu finds
        ' the reopened list, LastRecord and CurrentRecord already set.
        Close()
        frmAstrolog.Hide()
        Call wczytajMenu(1)
    End Sub
#End Region
#Region "Przenoszenie rekordów pomiędzy spisami"
    Private Sub cmdPrzeniesRekord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrzeniesRekord.Click
        Call sprawdzPrzyciski() ' uwzględniamy wstawki tylko jako samodzielną, indywidualną operację
        If korekta > 0 Then Exit Sub
        If optSpisA.Checked Then
            txtRecordA.BackColor = cmdPrzeniesRekord.BackColor
            txtImieA.BackColor = cmdPrzeniesRekord.BackColor
            txtNazwiskoA.BackColor = cmdPrzeniesRekord.BackColor
            txtDataA.BackColor = cmdPrzeniesRekord.BackColor
            txtCzasA.BackColor = cmdPrzeniesRekord.BackColor
            txtPlecA.BackColor = cmdPrzeniesRekord.BackColor
            txtMiastoA.BackColor = cmdPrzeniesRekord.BackColor
            txtPanstwoA.BackColor = cmdPrzeniesRekord.BackColor
            txtDlugoscA.BackColor = cmdPrzeniesRekord.BackColor
            txtSzerokoscA.BackColor = cmdPrzeniesRekord.BackColor
            txtStrefaA.BackColor = cmdPrzeniesRekord.BackColor
            txtKomentarzA.BackColor = cmdPrzeniesRekord.BackColor
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E N O S Z E N I E   R E K O R D Ó W   Z E   S P I S U """ & spisA & """ DO SPISU """ & spisB & """"
        Else
            txtRecordB.BackColor = cmdPrzeniesRekord.BackColor
            txtImieB.BackColor = cmdPrzeniesRekord.BackColor
            txtNazwiskoB.BackColor = cmdPrzeniesRekord.BackColor
            txtDataB.BackColor = cmdPrzeniesRekord.BackColor
            txtCzasB.BackColor = cmdPrzeniesRekord.BackColor
            txtPlecB.BackColor = cmdPrzeniesRekord.BackColor
            txtMiastoB.BackColor = cmdPrzeniesRekord.BackColor
            txtPanstwoB.BackColor = cmdPrzeniesRekord.BackColor
            txtDlugoscB.BackColor = cmdPrzeniesRekord.BackColor
            txtSzerokoscB.BackColor = cmdPrzeniesRekord.BackColor
            txtStrefaB.BackColor = cmdPrzeniesRekord.BackColor
            txtKomentarzB.BackColor = cmdPrzeniesRekord.BackColor
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E N O S Z E N I E   R E K O R D Ó W   Z E   S P I S U """ & spisB & """ DO SPISU """ & spisA & """"
        End If
        korekta = 4
        klik = True
        numOd.BackColor = cmdPrzeniesRekord.BackColor
        numDo.BackColor = cmdPrzeniesRekord.BackColor
        cmdZaznacz.BackColor = cmdPrzeniesRekord.BackColor
        lblOd.Visible = True
        lblDo.Visible = True
        numOd.Visible = True
        numDo.Visible = True
        cmdZaznacz.Visible = True
        If optSpisA.Checked Then
            If txtRecordA.Text <> Nothing Then
                numOd.Value = txtRecordA.Text
                numDo.Value = txtRecordA.Text
            End If
        Else
            If txtRecordB.Text <> Nothing Then
                numOd.Value = txtRecordB.Text
                numDo.Value = txtRecordB.Text
            End If
        End If
        If optSpisA.Checked Then
            Call ZaznaczRedA()  ' to jest podprogram dla zaznaczania rekordów kolorami
        ElseIf optSpisB.Checked Then
            Call ZaznaczRedB()  ' to jest podprogram dla zaznaczania rekordów kolorami
        End If
    End Sub
#End Region

    Private Sub txtDataA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataA.TextChanged

    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        ' With no open operation there is nothing to undo, so only a warning is shown and no
        ' colours or locks change.
        If korekta = 0 Then
            MsgBox("Nie wybrano żadnej operacji na rekordach i spisach", MsgBoxStyle.Exclamation, "Anulowanie operacji na rekordach i spisach")
            Exit Sub
        End If
        ' The list-name prompts are hidden whichever operation was open.
        lblSpisA.Visible = False
        txtSpisA.Visible = False
        lblSpisB.Visible = False
        txtSpisB.Visible = False
        ' Browsing colours are restored on the checked list: record number, personal fields and
        ' comment take wybraneDane, place fields wybraneMiasta, date and time white. The six
        ' fields an edit unlocks are set read-only again, which is harmless after a range
        ' operation that never unlocked them.
        If optSpisA.Checked Then
            txtRecordA.BackColor = wybraneDane
            txtImieA.BackColor = wybraneDane
            txtNazwiskoA.BackColor = wybraneDane
            txtDataA.BackColor = Color.White
            txtCzasA.BackColor = Color.White
            txtPlecA.BackColor = wybraneDane
            txtMiastoA.BackColor = wybraneMiasta
            txtPanstwoA.BackColor = wybraneMiasta
            txtDlugoscA.BackColor = wybraneMiasta
            txtSzerokoscA.BackColor = wybraneMiasta
            txtStrefaA.BackColor = wybraneMiasta
            txtKomentarzA.BackColor = wybraneDane
            txtImieA.ReadOnly = True
            txtNazwiskoA.ReadOnly = True
            txtPlecA.ReadOnly = True
            txtMiastoA.ReadOnly = True
            txtPanstwoA.ReadOnly = True
            txtKomentarzA.ReadOnly = True
            ' The title returns to browsing the checked list.
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U  """ & spisA & """"
        Else
            txtRecordB.BackColor = wybraneDane
            txtImieB.BackColor = wybraneDane
            txtNazwiskoB.BackColor = wybraneDane
            txtDataB.BackColor = Color.White
            txtCzasB.BackColor = Color.White
            txtPlecB.BackColor = wybraneDane
            txtMiastoB.BackColor = wybraneMiasta
            txtPanstwoB.BackColor = wybraneMiasta
            txtDlugoscB.BackColor = wybraneMiasta
            txtSzerokoscB.BackColor = wybraneMiasta
            txtStrefaB.BackColor = wybraneMiasta
            txtKomentarzB.BackColor = wybraneDane
            txtImieB.ReadOnly = True
            txtNazwiskoB.ReadOnly = True
            txtPlecB.ReadOnly = True
            txtMiastoB.ReadOnly = True
            txtPanstwoB.ReadOnly = True
            txtKomentarzB.ReadOnly = True
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U  """ & spisB & """"
        End If
        ' zerujGrupe is called last, after colours, locks and title are back to the browsing
        ' state.
        Call zerujGrupe()
    End Sub
End Class
