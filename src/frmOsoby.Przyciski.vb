' Event handlers that move a records form between a search mode and a browse mode over a list
' stored as fixed-length records, restrict key input in two ecliptic degree and minute boxes, and
' put the record fields into a change, delete or view state. Search mode copies the list's .dat
' file to selekt.dat and opens both files as random-access files with 270-byte records, keeping
' their file numbers in the shared BazaNum and SelNum. Browse mode redisplays through
' wyswietlSelekt and closes SelNum once the selection file is the same length as its source. The
' button handlers store the pending action in korekta (0 view, 1 change, 2 delete) and enable
' cmdOK.
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    Private Sub optWyszukaj_CheckedChanged(sender As Object, e As EventArgs) Handles optWyszukaj.CheckedChanged
        If optWyszukaj.Checked = True Then
            ' When konwers is set, list slots 1 to spistem are checked. If one equals the current
            ' list name, that list needs conversion, so the handler warns and goes back to
            ' browsing before any file is opened.
            If konwers Then
                For n As Byte = 1 To spistem
                    If konwertuj(n) = spis0 Then
                        MsgBox("Spis tematyczny " + spis0 + " wymaga konwersji " + vbCrLf + "Uruchom konwersję z menu Spisy - Konwersja spisów tematycznych", 48, "Spis tematyczny " + spis0)
                        ' Checking optPrzeglądaj raises its CheckedChanged handler, which restores
                        ' the browse layout.
                        optPrzeglądaj.Checked = True
                        Exit Sub
                    End If
                Next
            End If
            BindingNavigatorAddNewIndex.Enabled = False
            BindingNavigatorDeleteIndex.Enabled = False
            dgvOsoby.Height = 300 * skalaY
            fraWarunki.Visible = True
            fraInformacja.Visible = True
            panMiasta.Visible = False
            panKolko.Visible = False
            cmdZmien.Enabled = False
            cmdUsun.Enabled = False
            cmdPrzegladaj.Enabled = False
            frmAstrolog.mnuKopia.Enabled = False
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO" & Space(3) & "SPIS DANYCH HOROSKOPOWYCH - WYSZUKIWANIE DANYCH W SPISIE " + UCase(spis0)
            ' Open handles are closed and set to zero before the files are reopened. Zero is the
            ' "not open" value that the browse handler tests.
            If SelNum > 0 Then
                FileClose(SelNum)
                SelNum = 0
            End If
            If BazaNum > 0 Then
                FileClose(BazaNum)
                BazaNum = 0
            End If

            ' selekt.dat starts as a full copy of the list, so a search begins with every record
            ' in it.
            FileCopy(Application.StartupPath + "\osoby\" & spis0 & ".dat", Application.StartupPath + "\selekt.dat")
            BazaNum = FreeFile()
            ' The 270-byte record length must match the divisor used for LastRecord below.
            FileOpen(BazaNum, Application.StartupPath + "\osoby\" + spis0 & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            SelNum = FreeFile()
            FileOpen(SelNum, Application.StartupPath + "\selekt.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            ' The record count is the file length divided by the record length. For example, a
            ' 2700-byte copy gives 10 records.
            LastRecord = FileLen(Application.StartupPath + "\selekt.dat") / 270
            opt1.Checked = True
            fraPlaneta.Enabled = True
            fraZodiak.Enabled = True
        End If

    End Sub
    Private Sub optPrzeglądaj_CheckedChanged(sender As Object, e As EventArgs) Handles optPrzeglądaj.CheckedChanged
        If optPrzeglądaj.Checked = True Then
            dgvOsoby.Height = 392 * skalaY
            fraInformacja.Visible = False
            fraWarunki.Visible = False
            panMiasta.Visible = True
            panKolko.Visible = True
            frmAstrolog.mnuKopia.Enabled = True
            ' A nonzero SelNum means search mode opened the selection file.
            If SelNum > 0 Then
                If dgvOsoby.Visible = True Then
                    ' Keeps the id of the current grid row in ij. When the grid is hidden, it
                    ' falls back to record 1.
                    ij = dgvOsoby.CurrentRow.Cells("id").Value
                Else
                    ij = 1
                End If
                wyswietlSelekt()
                ' Equal lengths mean the search kept every record, so the title shows the whole
                ' list and the selection file is closed. Otherwise SelNum stays open and the title
                ' shows the found records.
                If FileLen(Application.StartupPath + "\osoby\" & spis0 & ".dat") = FileLen(Application.StartupPath + "\selekt.dat") Then
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO   SPIS DANYCH HOROSKOPOWYCH - PRZEGLĄDANIE SPISU " + UCase(spis0)
                    FileClose(SelNum)
                    SelNum = 0
                Else
                    frmAstrolog.Text = "ASTROLOG 5.0 DEMO" & Space(3) & "SPIS DANYCH HOROSKOPOWYCH - PRZEGLĄDANIE WYSZUKANYCH DANYCH W SPISIE " + UCase(spis0)
                End If
            Else
                frmAstrolog.Text = "ASTROLOG 5.0 DEMO" & Space(3) & "SPIS DANYCH HOROSKOPOWYCH - SPIS " + UCase(spis0)
            End If

        End If
    End Sub
    Private Sub txtEkliptykaStopnie1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEkliptykaStopnie1.KeyPress
        Dim a As Integer
        a = Asc(e.KeyChar)
        ' Rejects anything other than Enter (13), Backspace (8) or a digit (48 to 57).
        If a = 13 = False And a = 8 = False And (a < 48 Or a > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", 48, "Wprowadzanie stopni ekliptyki")
            a = 0
        ElseIf a = 13 Or Len(txtEkliptykaStopnie1.Text) = 1 And a = 8 = False Then
            ' Enter is turned into 0 so that it is swallowed rather than typed.
            If a = 13 Then a = 0
            txtEkliptykaMinuty1.Focus()
        End If
        e.KeyChar = Chr(a)
        ' A code of 0 marks the key as handled, which drops it.
        If a = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Applies the same key rules as the degrees box, then moves focus on to txtEkliptykaZnak1.
    ''' </summary>
    Private Sub txtEkliptykaMinuty1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEkliptykaMinuty1.KeyPress
        Dim a As Integer
        a = Asc(e.KeyChar)
        If a = 13 = False And a = 8 = False And (a < 48 Or a > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", 48, "Wprowadzanie minut ekliptyki")
            a = 0
        ElseIf a = 13 Or Len(txtEkliptykaMinuty1.Text) = 1 And a = 8 = False Then
            If a = 13 Then a = 0
            txtEkliptykaZnak1.Focus()
        End If
        e.KeyChar = Chr(a)
        If a = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Unlocks the personal and place fields for editing and colours them like the button.
    ''' Coordinates and time zone keep the city colour.
    ''' </summary>
    Private Sub cmdZmien_Click(sender As Object, e As EventArgs) Handles cmdZmien.Click
        txtRecord.BackColor = wybraneDane
        txtImie.BackColor = cmdZmien.BackColor
        txtNazwisko.BackColor = cmdZmien.BackColor
        txtPlec.BackColor = cmdZmien.BackColor
        txtData.BackColor = Color.White
        txtMiejscowosc.BackColor = cmdZmien.BackColor
        txtPanstwo.BackColor = cmdZmien.BackColor
        txtWspolrzedne.BackColor = wybraneMiasta
        txtStrefa.BackColor = wybraneMiasta
        txtKomentarz.BackColor = cmdZmien.BackColor
        txtImie.ReadOnly = False
        txtImie.Enabled = True
        txtNazwisko.ReadOnly = False
        txtPlec.ReadOnly = False
        txtMiejscowosc.ReadOnly = False
        txtPanstwo.ReadOnly = False
        txtKomentarz.ReadOnly = False
        cboDomy.Enabled = True
        cboDomy.BackColor = cmdZmien.BackColor
        cmdUsun.Enabled = False
        cmdOK.Enabled = True
        cmdPrzegladaj.Enabled = True
        ' korekta 1 marks a pending change. Delete is disabled while a change is pending.
        korekta = 1
    End Sub
    ''' <summary>
    ''' Returns the fields and buttons to the view state and sets korekta to 0. It also re-enables
    ''' the navigator add and delete buttons that search mode turned off.
    ''' </summary>
    Private Sub cmdPrzegladaj_Click(sender As Object, e As EventArgs) Handles cmdPrzegladaj.Click
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO   SPIS DANYCH HOROSKOPOWYCH - PRZEGLĄDANIE SPISU " + UCase(spis0)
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
        cboDomy.Enabled = False
        cboDomy.BackColor = wybraneDane
        cmdUsun.Enabled = True
        cmdZmien.Enabled = True
        cmdOK.Enabled = False
        cmdPrzegladaj.Enabled = False
        korekta = 0
        BindingNavigatorAddNewIndex.Enabled = True
        BindingNavigatorDeleteIndex.Enabled = True

    End Sub
    ''' <summary>
    ''' Paints every field in the delete button's colour to mark the record for removal. korekta 2
    ''' marks a pending delete.
    ''' </summary>
    Private Sub cmdUsun_Click(sender As Object, e As EventArgs) Handles cmdUsun.Click
        txtRecord.BackColor = cmdUsun.BackColor
        txtImie.BackColor = cmdUsun.BackColor
        txtNazwisko.BackColor = cmdUsun.BackColor
        txtPlec.BackColor = cmdUsun.BackColor
        txtData.BackColor = cmdUsun.BackColor
        txtMiejscowosc.BackColor = cmdUsun.BackColor
        txtPanstwo.BackColor = cmdUsun.BackColor
        txtWspolrzedne.BackColor = cmdUsun.BackColor
        txtStrefa.BackColor = cmdUsun.BackColor
        txtKomentarz.BackColor = cmdUsun.BackColor
        cboDomy.BackColor = cmdUsun.BackColor
        cmdZmien.Enabled = False
        cmdOK.Enabled = True
        cmdPrzegladaj.Enabled = True
        korekta = 2
    End Sub
    ''' <summary>
    ''' Sets odkryj and wyraz, hides this form and frmAstrolog, shows frm1, then shows frmAstrolog
    ''' again with a print title.
    ''' </summary>
    Private Sub cmdDrukuj_Click(sender As Object, e As EventArgs)
        odkryj = "drukDanych"
        wyraz = UCase(spis0)
        Me.Hide()
        frmAstrolog.Hide()
        lj = 0
        wloz = True
        frm1.Show()
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO" & Space(6) & "D R U K   W Y S Z U K A N Y C H   R E K O R D Ó W   S P I S U   " + UCase(spis0)
        frmAstrolog.Show()
    End Sub

End Class
