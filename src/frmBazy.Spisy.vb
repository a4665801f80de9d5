' Manages two side-by-side person lists, A and B: choosing a side, starting a create, rename or
' delete of a list, marking record ranges, printing a list, and scaling the layout. The korekta
' field works as a shared mode: the list commands act only when it is zero or below and then set
' it to 6, 5 or 7, while the side switches read it to undo an edit state, cancel a pending list
' command, or just swap which side is enabled. numOd and numDo hold a record range that the record
' text boxes, grid clicks (through klik) and the clamping ValueChanged handlers keep ordered and
' within the selected list's last record, and cmdZaznacz marks that range in red. The Resize
' handlers multiply stored design positions and font sizes by skalaX and skalaY, so each control
' array must keep the same order as the kartaL, kartaT, kartaW, kartaH and kartaF entries it
' reads.
Partial Public Class frmBazy
    Inherits System.Windows.Forms.Form

    Private Sub cmdUtworzSpis_Click(sender As Object, e As EventArgs) Handles cmdUtworzSpis.Click
        ' sprawdzPrzyciski runs before the mode test, so whatever it leaves in korekta decides
        ' whether a new list can be started here.
        sprawdzPrzyciski()
        ' The command starts only when no other mode is active, which is zero or below; a second
        ' click while a command is pending does nothing.
        If korekta <= 0 Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " + Deklar.tytuł + "   -   T W O R Z E N I E   N O W E G O   S P I S U   T E M A T Y C Z N E G O"
            If optSpisA.Checked Then
                lblSpisA.Visible = True
                txtSpisA.Visible = True
                ' The input box takes the colour of the button that opened it, which shows the
                ' user which command the typed name belongs to.
                txtSpisA.BackColor = cmdUtworzSpis.BackColor
                lblSpisA.Text = "Nowy spis:"
                txtSpisA.Text = ""
                txtSpisA.Focus()
            Else
                lblSpisB.Visible = True
                txtSpisB.Visible = True
                txtSpisB.BackColor = cmdUtworzSpis.BackColor
                lblSpisB.Text = "Nowy spis:"
                txtSpisB.Text = ""
                txtSpisB.Focus()
            End If
            ' Mode 6 marks a pending list creation; the side switch handlers reset any mode above
            ' 4 to 0, which cancels it.
            korekta = 6
        End If

    End Sub
    Private Sub cmdZmienSpis_Click(sender As Object, e As EventArgs) Handles cmdZmienSpis.Click
        sprawdzPrzyciski()
        ' Same guard as list creation; the rename starts from an empty box, while the delete
        ' command pre-fills its box with the current list name.
        If korekta <= 0 Then
            If optSpisA.Checked Then
                lblSpisA.Visible = True
                txtSpisA.Visible = True
                txtSpisA.BackColor = cmdZmienSpis.BackColor
                lblSpisA.Text = "Zmień na:"
                txtSpisA.Text = ""
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   Z M I A N A   N A Z W Y   S P I S U   """ & spisA & """"
                txtSpisA.Focus()
            Else
                lblSpisB.Visible = True
                txtSpisB.Visible = True
                txtSpisB.BackColor = cmdZmienSpis.BackColor
                lblSpisB.Text = "Zmień na:"
                txtSpisB.Text = ""
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   Z M I A N A   N A Z W Y   S P I S U   """ & spisB & """"
                txtSpisB.Focus()
            End If
            ' Mode 5 marks a pending rename of the list shown in the title.
            korekta = 5
        End If

    End Sub
    Private Sub cmdUsunSpis_Click(sender As Object, e As EventArgs) Handles cmdUsunSpis.Click
        sprawdzPrzyciski()
        If korekta <= 0 Then
            If optSpisA.Checked Then
                lblSpisA.Visible = True
                txtSpisA.Visible = True
                txtSpisA.BackColor = cmdUsunSpis.BackColor
                lblSpisA.Text = "Usuń spis:"
                ' The box is filled with the name chosen in the combo, so the user confirms an
                ' existing name instead of typing one.
                txtSpisA.Text = cboSpisA.Text
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   U S U W A N I E   S P I S U   """ & spisA & """"
                txtSpisA.Focus()
            Else
                lblSpisB.Visible = True
                txtSpisB.Visible = True
                txtSpisB.BackColor = cmdUsunSpis.BackColor
                lblSpisB.Text = "Usuń spis:"
                txtSpisB.Text = cboSpisB.Text
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   U S U W A N I E   S P I S U   """ & spisB & """"
                txtSpisB.Focus()
            End If
            ' Mode 7 marks a pending delete.
            korekta = 7
        End If

    End Sub
    Private Sub optSpisB_CheckedChanged(sender As Object, e As EventArgs) Handles optSpisB.CheckedChanged
        If optSpisB.Checked Then
            ' Without a current list name there is no file to measure, so LastRecordB keeps its
            ' earlier value.
            If spisB <> Nothing Then
                ' The file length divided by 270 becomes the last record number; for example, a
                ' 2700-byte file gives 10.
                LastRecordB = FileLen(Application.StartupPath & "\osoby\" & spisB & ".dat") / 270
                ' ReDim without Preserve clears all earlier selections in wyborB, and it runs only
                ' when the count is above 100, so smaller lists keep the existing array.
                If LastRecordB > 100 Then ReDim wyborB(LastRecordB)
            End If
            ' Modes 1 to 4 leave side A in an edit state, so its colours and read-only flags are
            ' restored and zerujGrupe runs before control moves to side B.
            If korekta > 0 And korekta < 5 Then
                txtRecordA.BackColor = Deklar.wybraneDane
                txtImieA.BackColor = Deklar.wybraneDane
                txtNazwiskoA.BackColor = Deklar.wybraneDane
                txtDataA.BackColor = Color.White
                txtCzasA.BackColor = Color.White
                txtPlecA.BackColor = Deklar.wybraneDane
                txtMiastoA.BackColor = Deklar.wybraneMiasta
                txtPanstwoA.BackColor = Deklar.wybraneMiasta
                txtDlugoscA.BackColor = Deklar.wybraneMiasta
                txtSzerokoscA.BackColor = Deklar.wybraneMiasta
                txtStrefaA.BackColor = Deklar.wybraneMiasta
                txtKomentarzA.BackColor = Deklar.wybraneDane
                txtImieA.ReadOnly = True
                txtNazwiskoA.ReadOnly = True
                txtPlecA.ReadOnly = True
                txtMiastoA.ReadOnly = True
                txtPanstwoA.ReadOnly = True
                txtKomentarzA.ReadOnly = True
                zerujGrupe()
                lblSpisA.Visible = False
                txtSpisA.Visible = False
                cboSpisB.Enabled = True
                cboSpisA.Enabled = False
                Panel1.Enabled = False
                panA.Enabled = False
                BindingNavigatorA.Enabled = False
                Panel2.Enabled = True
                panB.Enabled = True
                BindingNavigatorB.Enabled = True
            ElseIf korekta > 4 Then
                lblSpisA.Visible = False
                txtSpisA.Visible = False
                korekta = 0
            Else
                lblSpisA.Visible = False
                txtSpisA.Visible = False
                cboSpisB.Enabled = True
                cboSpisA.Enabled = False
                Panel1.Enabled = False
                panA.Enabled = False
                BindingNavigatorA.Enabled = False
                Panel2.Enabled = True
                panB.Enabled = True
                BindingNavigatorB.Enabled = True
            End If
            ' The range controls start at the current record of side B, so the From and To boxes
            ' both show that one record.
            If txtRecordB.Text <> Nothing Then
                numOd.Value = txtRecordB.Text
                numDo.Value = txtRecordB.Text
            End If
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U   """ & spisB & """"
        End If

    End Sub
    Private Sub optSpisA_CheckedChanged(sender As Object, e As EventArgs) Handles optSpisA.CheckedChanged
        If optSpisA.Checked Then
            If spisA <> Nothing Then
                ' Same record count rule as for side B: file length divided by 270.
                LastRecordA = FileLen(Application.StartupPath & "\osoby\" & spisA & ".dat") / 270
                If LastRecordA > 100 Then ReDim wyborA(LastRecordA)
            End If
            ' Mirror of the side B handler: an edit state in modes 1 to 4 on side B is undone
            ' before side A is enabled.
            If korekta > 0 And korekta < 5 Then
                txtRecordB.BackColor = Deklar.wybraneDane
                txtImieB.BackColor = Deklar.wybraneDane
                txtNazwiskoB.BackColor = Deklar.wybraneDane
                txtDataB.BackColor = Color.White
                txtCzasB.BackColor = Color.White
                txtPlecB.BackColor = Deklar.wybraneDane
                txtMiastoB.BackColor = Deklar.wybraneMiasta
                txtPanstwoB.BackColor = Deklar.wybraneMiasta
                txtDlugoscB.BackColor = Deklar.wybraneMiasta
                txtSzerokoscB.BackColor = Deklar.wybraneMiasta
                txtStrefaB.BackColor = Deklar.wybraneMiasta
                txtKomentarzB.BackColor = Deklar.wybraneDane
                txtImieB.ReadOnly = True
                txtNazwiskoB.ReadOnly = True
                txtPlecB.ReadOnly = True
                txtMiastoB.ReadOnly = True
                txtPanstwoB.ReadOnly = True
                txtKomentarzB.ReadOnly = True
                zerujGrupe()
                cboSpisA.Enabled = True
                cboSpisB.Enabled = False
                Panel2.Enabled = False
                panB.Enabled = False
                BindingNavigatorB.Enabled = False
                Panel1.Enabled = True
                panA.Enabled = True
                BindingNavigatorA.Enabled = True
            ElseIf korekta > 4 Then
                lblSpisB.Visible = False
                txtSpisB.Visible = False
                korekta = 0
            Else
                cboSpisA.Enabled = True
                cboSpisB.Enabled = False
                Panel2.Enabled = False
                panB.Enabled = False
                BindingNavigatorB.Enabled = False
                Panel1.Enabled = True
                panA.Enabled = True
                BindingNavigatorA.Enabled = True
            End If
            If txtRecordA.Text <> Nothing Then
                numOd.Value = txtRecordA.Text
                numDo.Value = txtRecordA.Text
            End If
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   P R Z E G L Ą D A N I E   R E K O R D Ó W   S P I S U   """ & spisA & """"
        End If

    End Sub
    Private Sub cmdDrukujSpis_Click(sender As Object, e As EventArgs) Handles cmdDrukujSpis.Click

        ' --- sprawdzam drukarki zainstalowane .PDFCreator --->
        Dim drukarka123 As String
        ' Only the printer name of frm1's print document decides below whether the PDF path is
        ' taken.
        drukarka123 = frm1.PrintDocument1.PrinterSettings.PrinterName
        sprawdzPrzyciski()
        ' Printing is allowed only when no list command or edit mode is active.
        If korekta <= 0 Then

            If optSpisA.Checked Then
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   D R U K   R E K O R D Ó W   S P I S U   """ & spisA & """"
                ' The chosen list's name and last record number are copied into Deklar before
                ' Print is called.
                Deklar.LastRecord = LastRecordA
                Deklar.wyraz = spisA
                Deklar.wiersznum = LastRecordA
            Else
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " & Deklar.tytuł & "   -   D R U K   R E K O R D Ó W   S P I S U   """ & spisB & """"
                Deklar.LastRecord = LastRecordB
                Deklar.wyraz = spisB
                Deklar.wiersznum = LastRecordB
            End If
            pdf = False
            drukuj = False
            ' Every three-character window of the printer name is compared with "pdf" ignoring
            ' case; for a name such as "My PDF" the window at position 4 matches, and a name
            ' shorter than three characters skips the loop and counts as not a PDF printer.
            For i As Short = 1 To Len(drukarka123) - 2
                wyraz1 = Mid(drukarka123, i, 3)
                If LCase(wyraz1) = "pdf" Then
                    pdf = True
                    Exit For
                End If
            Next
            If pdf Then
                ' With zapisPDF the output goes to a fixed file name built from the list name.
                ' Otherwise the PDF printer itself asks for the file name.
                If zapisPDF Then
                    ' With zapisPDF the output goes to a fixed file name built from the list name,
                    ' under the Obrazy_pdf folder next to the program.
                    sciezynka = Application.StartupPath & "/Obrazy_pdf/Spis tematyczny skrócony " & Deklar.wyraz & ".pdf"
                Else
                    sciezynka = Application.StartupPath & "/Obrazy_pdf/"
                End If
                ' The PDF path prints frmDruk's document, while the dialog path below prints
                ' frm1's document.
                With frmDruk.PrintDocument1
                    'drukuję do pliku
                    .PrinterSettings.PrintToFile = zapisPDF
                    If zapisPDF Then .PrinterSettings.PrintFileName = sciezynka
                    ' drukuję do pliku ->
                    .Print()
                    ' PrintToFile is switched back off after printing, so a later print on this
                    ' document does not write to the file again.
                    .PrinterSettings.PrintToFile = False
                End With
                If zapisPDF Then MsgBox("Spis tematyczny " & Deklar.wyraz & " zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
            Else
                ' For other printers the user picks a printer first; a cancelled dialog prints
                ' nothing.
                If frmDruk.PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    With frm1.PrintDocument1
                        .DocumentName = "Spis tematyczny skrócony " & Deklar.wyraz & ".pdf"
                        .Print()
                    End With
                End If
            End If
            drukuj = False
        End If
    End Sub
    Private Sub txtRecordA_TextChanged(sender As Object, e As EventArgs) Handles txtRecordA.TextChanged
        ' Val guards the conversion: an empty or non-numeric record text gives 0 and the range is
        ' left unchanged.
        If korekta > 0 And Val(txtRecordA.Text) > 0 Then
            ' numOd is set twice because its handler clamps it to numDo; for example, with both at
            ' 3 and record 8, the first set is pulled back to 3, then numDo becomes 8, and the
            ' second set gives 8.
            numOd.Value = txtRecordA.Text
            numDo.Value = txtRecordA.Text
            numOd.Value = txtRecordA.Text
        End If

    End Sub
    Private Sub numDo_ValueChanged(sender As Object, e As EventArgs) Handles numDo.ValueChanged
        ' The clamping runs only while the range controls are visible.
        If numDo.Visible Then
            ' After a grid click, the first value change copies numOd into numDo, making a
            ' one-record range, and clears klik so later changes are clamped normally.
            If klik Then
                numDo.Value = numOd.Value
                klik = False
            Else
                ' Setting Value inside this handler raises ValueChanged again; the nested call
                ' finds the values in order and stops.
                If numDo.Value < numOd.Value Then
                    numDo.Value = numOd.Value
                Else
                    If optSpisA.Checked And numDo.Value > LastRecordA Then
                        ' In VB a True comparison is -1, so subtracting it adds 1: with
                        ' LastRecordA of 0 the limit becomes 1, otherwise it stays LastRecordA.
                        numDo.Value = LastRecordA - (LastRecordA = 0)
                    ElseIf optSpisB.Checked And numDo.Value > LastRecordB Then
                        numDo.Value = LastRecordB - (LastRecordB = 0)
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub numOd_ValueChanged(sender As Object, e As EventArgs) Handles numOd.ValueChanged
        If numOd.Visible Then
            If klik Then
                numDo.Value = numOd.Value
                klik = False
            Else
                ' The lower bound may not pass the upper bound; for example, From 9 with To 5 is
                ' pulled back to 5.
                If numOd.Value > numDo.Value Then
                    numOd.Value = numDo.Value
                Else
                    If optSpisA.Checked And numOd.Value > LastRecordA Then
                        ' Same rule as in numDo: the limit is the last record number, or 1 when
                        ' the list reports 0 records.
                        numOd.Value = LastRecordA - (LastRecordA = 0)
                    ElseIf optSpisB.Checked And numOd.Value > LastRecordB Then
                        numOd.Value = LastRecordB - (LastRecordB = 0)
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub dgvSpisA_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSpisA.CellMouseClick
        ' Grid clicks take part in selection only in modes above 1; klik makes the next range
        ' change start a one-record range.
        If korekta > 1 Then
            klik = True
            ZaznaczRedA()
        End If

    End Sub
    Private Sub dgvSpisB_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSpisB.CellMouseClick
        If korekta > 1 Then
            klik = True
            ZaznaczRedB()
        End If

    End Sub
    Private Sub dgvSpisA_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSpisA.KeyDown
        ' While a key with value 16 is held in the grid, grupa stays True, and the KeyUp handler
        ' clears it on release.
        If e.KeyValue = 16 Then
            grupa = True
        End If

    End Sub
    Private Sub dgvSpisA_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvSpisA.KeyUp
        If e.KeyValue = 16 Then
            grupa = False
        End If

    End Sub
    Private Sub dgvSpisB_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvSpisB.KeyDown
        If e.KeyValue = 16 Then
            grupa = True
        End If
    End Sub
    Private Sub dgvSpisB_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvSpisB.KeyUp
        If e.KeyValue = 16 Then
            grupa = False
        End If

    End Sub
    Private Sub cmdZaznacz_Click(sender As Object, e As EventArgs) Handles cmdZaznacz.Click
        If optSpisA.Checked Then
            ' The range is converted to Short, so both loops below work in Short.
            Dim od As Short = CType(numOd.Value, Short)
            Dim do1 As Short = CType(numDo.Value, Short)
            ' For each number in the range, every grid row is scanned for a row whose first cell
            ' holds that number, so the work grows with the range size times the row count.
            For i As Short = od To do1
                For j As Short = 1 To LastRecordA
                    ' A row already coloured red is skipped, so marking the same range twice does
                    ' not count any record again in LRA.
                    If CType(dgvSpisA.Rows(j - 1).Cells(0).Value, Short) = i And dgvSpisA.Rows(j - 1).Cells(0).Style.BackColor <> Color.Red Then
                        dgvSpisA.Rows(j - 1).Cells(0).Style.BackColor = Color.Red
                        dgvSpisA.Rows(j - 1).Cells(1).Style.BackColor = Color.Red
                        dgvSpisA.Rows(j - 1).Cells(2).Style.BackColor = Color.Red
                        ' wyborA is indexed by the record number from the first cell, not by the
                        ' grid row position.
                        wyborA(i) = True
                        LRA = LRA + 1
                    End If
                Next
            Next
        ElseIf optSpisB.Checked Then
            Dim od As Short = CType(numOd.Value, Short)
            Dim do1 As Short = CType(numDo.Value, Short)
            For i As Short = od To do1
                For j As Short = 1 To LastRecordB
                    If CType(dgvSpisB.Rows(j - 1).Cells(0).Value, Short) = i And dgvSpisB.Rows(j - 1).Cells(0).Style.BackColor <> Color.Red Then
                        dgvSpisB.Rows(j - 1).Cells(0).Style.BackColor = Color.Red
                        dgvSpisB.Rows(j - 1).Cells(1).Style.BackColor = Color.Red
                        dgvSpisB.Rows(j - 1).Cells(2).Style.BackColor = Color.Red
                        wyborB(i) = True
                        LRB = LRB + 1
                    End If
                Next
            Next
        End If

    End Sub
    Private Sub txtRecordB_TextChanged(sender As Object, e As EventArgs) Handles txtRecordB.TextChanged
        ' Same three-step update as for side A, so the range moves to side B's current record even
        ' when it lies above the current To value.
        If korekta > 0 And Val(txtRecordB.Text) > 0 Then
            numOd.Value = txtRecordB.Text
            numDo.Value = txtRecordB.Text
            numOd.Value = txtRecordB.Text
        End If

    End Sub
    Private Sub frmBazy_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim tablica733() As Windows.Forms.Control = {optSpisA, cboSpisA, lblSpisA, txtSpisA, Panel1, panA, BindingNavigatorA, optSpisB, cboSpisB, lblSpisB, txtSpisB,
                                                     Panel2, panB, BindingNavigatorB, lblRecordy, cmdZaznacz, lblOd, numOd, lblDo, numDo, lblSpisy, cmdZmienRekord,
                                                     cmdKopiujRekord, cmdUsunRekord, cmdPrzeniesRekord, cmdPotwierdz, cmdAnuluj, cmdZamknij, cmdZmienSpis,
                                                     cmdUtworzSpis, cmdUsunSpis, cmdDrukujSpis}
        ' frmAstrolog's size sets this form's size, leaving a margin of 20 pixels in width and 43
        ' in height.
        Deklar.forma = "Bazy"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        ' --- obliczam przelicznik współrzędnych oraz czcionek --->
        If lupka Then
            ' The scale factors compare the current size with a 1190 by 667 design size; for
            ' example, 1785 by 667 gives skalaX 1.5, skalaY 1 and skalaF 1, the smaller of the
            ' two.
            skalaX = Me.Width / 1190
            skalaY = Me.Height / 667
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            ' Without lupka, every scale factor is 1, so the stored design sizes are used
            ' unchanged.
            skalaX = 1
            skalaY = 1
            skalaF = 1
        End If
        '<- obliczam przelicznik współrzędnych oraz czcionek ---
        If blokuj And lupka Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajBazyLocal()
        End If
        ' zmianaRozmiaru records whether lupka differs from the value saved in skalaFormy at the
        ' last completed rescale.
        If lupka = skalaFormy Then
            zmianaRozmiaru = False
        Else
            zmianaRozmiaru = True
        End If
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
        Else
            ' A zero scale means a zero-sized window, which would collapse every control, so
            ' rescaling is skipped.
            If skalaX <> 0 And skalaY <> 0 Then
                If skalaFormy <> lupka Or zmianaRozmiaru Then
                    If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing
                    wyrazOpa = "startResize"
                    frmAstrolog.Opacity = 0
                    frmAstrolog.Timer1.Start()
                    If Not blokuj Then
                        ' Entries 0 to 31 of the karta arrays belong to tablica733 in that order;
                        ' the font size is scaled by skalaY only.
                        For i As Short = 0 To 31
                            tablica733(i).Left = kartaL(i) * skalaX
                            tablica733(i).Top = kartaT(i) * skalaY
                            tablica733(i).Width = kartaW(i) * skalaX
                            tablica733(i).Height = kartaH(i) * skalaY
                            tablica733(i).Font = New Font(tablica733(i).Font.Name, kartaF(i) * skalaY, tablica733(i).Font.Style, tablica733(i).Font.Unit)
                        Next
                        ' The navigator bars and their tool strip items are sized separately from
                        ' the karta arrays, using fixed base sizes of 523 and 300 and 9-point
                        ' fonts.
                        BindingNavigatorA.Width = 523 * skalaX
                        ToolStripSpisA.Width = 300 * skalaX
                        BindingNavigatorCurrentIndexA.Font = New Font("Segoe UI", 9 * skalaY)
                        BindingNavigatorLastIndexA.Font = New Font("Segoe UI", 9 * skalaY)
                        ToolStripSpisA.Font = New Font("Segoe UI", 9 * skalaY)
                        BindingNavigatorB.Width = 523 * skalaX
                        ToolStripSpisB.Width = 300 * skalaX
                        BindingNavigatorCurrentIndexB.Font = New Font("Segoe UI", 9 * skalaY)
                        BindingNavigatorLastIndexB.Font = New Font("Segoe UI", 9 * skalaY)
                        ToolStripSpisB.Font = New Font("Segoe UI", 9 * skalaY)
                    End If
                    ' The form's size is set again after the controls move, from the same
                    ' frmAstrolog size as at the top.
                    Me.Width = frmAstrolog.Width - 20
                    Me.Height = frmAstrolog.Height - 43
                    ' The sky background is restored only at an unscaled or fully enlarged size,
                    ' only when not entering, and only when the chosen background is not the
                    ' 64,64,64 colour.
                    If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And Not wejscie Then Me.BackgroundImage = My.Resources.niebo_blue
                    ' skalaFormy takes the lupka value only when both scales are 1 or both are
                    ' above 1, so a mixed or shrunk scale rescales again on the next resize.
                    If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
                        zmianaRozmiaru = False
                        skalaFormy = lupka
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub Panel1_Resize(sender As Object, e As EventArgs) Handles Panel1.Resize
        dgvSpisA.Left = 0
        dgvSpisA.Top = 0
        ' The grid fills the panel from its corner at a 576 by 266 base size multiplied by the
        ' current scale.
        dgvSpisA.Width = 576 * skalaX
        dgvSpisA.Height = 266 * skalaY

    End Sub
    Private Sub Panel2_Resize(sender As Object, e As EventArgs) Handles Panel2.Resize
        dgvSpisB.Left = 0
        dgvSpisB.Top = 0
        dgvSpisB.Width = 576 * skalaX
        ' Side B's grid has a base height of 270, unlike side A's 266.
        dgvSpisB.Height = 270 * skalaY

    End Sub
    Private Sub dgvSpisA_Resize(sender As Object, e As EventArgs) Handles dgvSpisA.Resize
        ' --- poprawia wyświetlanie nazw pól --->
        idA.Width = CType(35 * skalaX, Integer)
        imieA.Width = CType(85 * skalaX, Integer)
        ' The surname column grows by an extra 20 for each unit of scale above 1; at skalaX 1.5 it
        ' is 150 plus 10, which gives 160.
        nazwiskoA.Width = CType(100 * skalaX + 20 * (skalaX - 1), Integer)
        plecA.Width = CType(20 * skalaX, Integer)
        dataA.Width = CType(70 * skalaX, Integer)
        czasA.Width = CType(60 * skalaX, Integer)
        miastoA.Width = CType(90 * skalaX, Integer)
        panstwoA.Width = CType(70 * skalaX, Integer)
        strefaA.Width = CType(30 * skalaX, Integer)
        ' poprawia wyświetlanie nazw pól  ---<
        If wypełnijA Then
            For i As Short = 0 To LastRecordA - 1
                dgvSpisA.Rows(i).Height = 22 * skalaY
            Next
        End If

    End Sub
    Private Sub dgvSpisB_Resize(sender As Object, e As EventArgs) Handles dgvSpisB.Resize
        ' --- poprawia wyświetlanie nazw pól --->
        idB.Width = CType(35 * skalaX, Integer)
        imieB.Width = CType(85 * skalaX, Integer)
        ' Same widths as side A, including the extra growth for the surname column.
        nazwiskoB.Width = CType(100 * skalaX + 20 * (skalaX - 1), Integer)
        plecB.Width = CType(20 * skalaX, Integer)
        dataB.Width = CType(70 * skalaX, Integer)
        czasB.Width = CType(60 * skalaX, Integer)
        miastoB.Width = CType(90 * skalaX, Integer)
        panstwoB.Width = CType(70 * skalaX, Integer)
        strefaB.Width = CType(30 * skalaX, Integer)
        ' poprawia wyświetlanie nazw pól  ---<
        If wypełnijB Then
            For i As Short = 0 To LastRecordB - 1
                dgvSpisB.Rows(i).Height = 22 * skalaY
            Next
        End If

    End Sub
    Private Sub panA_EnabledChanged(sender As Object, e As EventArgs) Handles panA.EnabledChanged
    End Sub
    Private Sub panA_Resize(sender As Object, e As EventArgs) Handles panA.Resize
        Dim tablica759() As Windows.Forms.Control = {lblRekordA, txtRecordA, lblImieA, txtImieA, lblNazwiskoA, txtNazwiskoA, lblDataA, txtDataA, lblCzasA, txtCzasA,
                                                     lblPlecA, txtPlecA, lblMiastoA, txtMiastoA, lblPanstwoA, txtPanstwoA, lblWspolrzedneA, txtDlugoscA,
                                                     txtSzerokoscA, lblStrefaA, txtStrefaA, lblKomentarzA, txtKomentarzA}

        ' While blokuj is set, the detail panel keeps its current layout.
        If Not blokuj Then
            ' Unless the chosen background is the 64,64,64 colour, the panel shows a plain
            ' MidnightBlue colour while its controls move, and the sky image is set back
            ' afterwards.
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then
                panA.BackColor = Color.MidnightBlue
                panA.BackgroundImage = Nothing
            End If
            ' The 23 detail controls use entries 32 to 54 of the karta arrays, right after the 32
            ' entries used by the form's Resize handler, so both arrays must keep their order.
            For i As Short = 0 To 22
                tablica759(i).Left = kartaL(i + 32) * skalaX
                tablica759(i).Top = kartaT(i + 32) * skalaY
                tablica759(i).Width = kartaW(i + 32) * skalaX
                tablica759(i).Height = kartaH(i + 32) * skalaY
                tablica759(i).Font = New Font(tablica759(i).Font.Name, kartaF(i + 32) * skalaY, tablica759(i).Font.Style, tablica759(i).Font.Unit)
            Next
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then panA.BackgroundImage = My.Resources.niebo_blue
        End If

    End Sub
    Private Sub panB_EnabledChanged(sender As Object, e As EventArgs) Handles panB.EnabledChanged
    End Sub
End Class
