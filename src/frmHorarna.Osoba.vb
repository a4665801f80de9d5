' Lets the user delete and add horary chart records kept in a random-access file of fixed 179-byte
' records under the "osoby" folder, and controls how place names and coordinates are entered. The
' file is reached through the already-open file number HorNum, and cboHorarne lists one entry per
' record. Each entry ends in "[n]", and n is the record number that deletion parses back. Deleting
' copies every other record into a scratch file and copies that back over the original, so the
' survivors are renumbered and the list is rebuilt. Saving appends a record after a duplicate
' check. The shared flags mpol and blokMsgBox link the save, city and key handlers.
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

#Region "Deklaracje dla komponentu General"
#End Region


#Region "Przeglądanie danych horarnych"

    Private Sub cmdUsunOsobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUsunOsobe.Click
        ' The record count is the file length divided by the 179-byte record length used in every
        ' FileOpen, so a file of 537 bytes holds 3 records.
        LastRecord = CShort(FileLen(Application.StartupPath & "\osoby\Horarne.txt") / 179)
        If LastRecord = 0 Then
            Beep()
            MsgBox("Baza horoskopów horarnych jest pusta!", 48, "Usuwanie danych horarnych")
            cboHorarne.Text = "spis horoskopów horarnych według czasu zadania pytania"
            Exit Sub
        End If


        'Wyszukiwanie numeru rekordu w pliku Horarne.dat i zmienna tymczasowa objH z obecnymi danymi horarnymi:
        num = Mid$(Microsoft.VisualBasic.Right(cboHorarne.Text, 7), 1, 6)
        ' Trace for an entry ending "   [12]": Right gives "   [12]", Mid keeps "   [12" without
        ' the closing bracket, this loop strips the spaces to "[12", and the next statement drops
        ' the bracket to give 12.
        Do Until Microsoft.VisualBasic.Left(num, 1) = "["
            num = Microsoft.VisualBasic.Right(num, Microsoft.VisualBasic.Len(num) - 1)
        Loop
        'num jest numerem rekordu w pliku Horarne.txt:
        ObecnyRecord = CShort(Microsoft.VisualBasic.Right(num, Microsoft.VisualBasic.Len(num) - 1))
        ' The selected record is read into objH and copied into Horarne, so the preview and the
        ' confirmation text below describe the record that will be deleted.
        FileGet(HorNum, objH, ObecnyRecord)
        Horarne = objH


        'Podgląd obecnych danych i usuwanie:
        txtPytanie.Text = Horarne.pytanie
        Data.Value = New Date(CInt(Horarne.rok), CInt(Horarne.miesiac), CInt(Horarne.dzien))
        d = (Data.Value).Day : m = (Data.Value).Month : y = (Data.Value).Year
        Czas.Value = New Date(CInt(Horarne.rok), CInt(Horarne.miesiac), CInt(Horarne.dzien), CInt(Horarne.godzina), CInt(Horarne.minuty), CInt(Horarne.sekundy))
        g = (Czas.Value).Hour : f = (Czas.Value).Minute
        ' Seconds are shown only when liczSekundy is set; otherwise skd is forced to 0.
        If liczSekundy = True Then
            skd = (Czas.Value).Second
        Else
            skd = 0
        End If
        ' datybiez is called after d, m, y, g, f and skd are set, and the confirmation message
        ' uses the databiez it produces.
        datybiez()
        txtMiasto.Text = Horarne.miejscowosc
        txtPanstwo.Text = Horarne.panstwo
        txtDlugStopien.Text = Horarne.stopnieDlug
        txtDlugMinuty.Text = Horarne.minutyDlug
        txtWE.Text = Horarne.dlugoscGeog
        txtSzerStopien.Text = Horarne.stopnieSzer
        txtSzerMinuty.Text = Horarne.minutySzer
        txtNS.Text = Horarne.szerokoscGeog
        txtStrefa.Text = Horarne.strefa
        unic = 1


        'Usuwanie danych z pliku Horarne.txt:
        If MsgBox("Czy na pewno chcesz usunąć ze spisu horoskop horarny z dnia " + databiez + "   pytanie: " + Microsoft.VisualBasic.Trim(Horarne.pytanie) + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Usuwanie danych horarnych") = MsgBoxResult.Yes Then
            Dim Horarnyp As HorarneInfo
            Dim NumerH As String
            Dim wielohor As Byte
            Horarnyp = New HorarneInfo
            NumerH = Microsoft.VisualBasic.Left(cboHorarne.Text, Microsoft.VisualBasic.Len(cboHorarne.Text) - Microsoft.VisualBasic.Len(num) - 2)
            ' The scratch file is opened with the same 179-byte record length. If it already has
            ' data from an earlier run, it is deleted and reopened empty, so old records are not
            ' carried into the rebuilt file.
            wielohor = FreeFile() : FileOpen(wielohor, Application.StartupPath & "\Roboczy.dat", OpenMode.Random, , , 179)
            If LOF(wielohor) > 0 Then
                FileClose(wielohor) : Kill(Application.StartupPath & "\Roboczy.dat") : FileOpen(wielohor, Application.StartupPath & "\Roboczy.dat", OpenMode.Random, , , 179)
            End If
            ' The list is cleared before the copy because every record number after the deleted
            ' one will change.
            cboHorarne.Items.Clear()
            CurrentRecord = 1 : recnum = 1
            ' Every record except the selected one is copied to the scratch file at recnum, which
            ' counts only the kept records. Deleting record 2 of 4 writes old records 1, 3 and 4
            ' to positions 1, 2 and 3, leaving no gap.
            While CurrentRecord <= LastRecord
                FileGet(HorNum, objH, CurrentRecord)
                Horarne = objH
                If ObecnyRecord = CurrentRecord Then
                    ' When the loop reaches the deleted record, nothing is written; the entry
                    ' fields are cleared and the user is told the record was removed.
                    schowajOsobe()
                    schowajMiasto()
                    MsgBox("Horoskop horarny z dnia " + databiez + "   pytanie: " + Microsoft.VisualBasic.Trim(Horarne.pytanie) + " został usunięty", 64, "Usunięcie danych horarnych")
                Else
                    Horarnyp.rok = Horarne.rok
                    Horarnyp.miesiac = Horarne.miesiac
                    Horarnyp.dzien = Horarne.dzien
                    Horarnyp.godzina = Horarne.godzina
                    Horarnyp.minuty = Horarne.minuty
                    Horarnyp.sekundy = Horarne.sekundy
                    Horarnyp.miejscowosc = Horarne.miejscowosc
                    Horarnyp.panstwo = Horarne.panstwo
                    Horarnyp.stopnieDlug = Horarne.stopnieDlug
                    Horarnyp.minutyDlug = Horarne.minutyDlug
                    Horarnyp.dlugoscGeog = Horarne.dlugoscGeog
                    Horarnyp.stopnieSzer = Horarne.stopnieSzer
                    Horarnyp.minutySzer = Horarne.minutySzer
                    Horarnyp.szerokoscGeog = Horarne.szerokoscGeog
                    Horarnyp.strefa = Horarne.strefa
                    Horarnyp.sysdom = Horarne.sysdom
                    Horarnyp.pytanie = Horarne.pytanie
                    FilePut(wielohor, Horarnyp, recnum)
                    recnum += CShort(1)
                End If
                CurrentRecord += CShort(1)
            End While


            'Przelewanie danych z roboczego pliku do właściwego:
            FileClose(wielohor) : LastRecord = CShort(FileLen(Application.StartupPath & "\Roboczy.dat") / 179) : FileClose(HorNum)
            Kill(Application.StartupPath & "\osoby\Horarne.txt")
            wielohor = 0 : FileCopy(Application.StartupPath & "\Roboczy.dat", Application.StartupPath & "\osoby\Horarne.txt")
            ' HorNum is reopened on the same path with the same record length, so the other
            ' handlers that read through HorNum keep working after the swap.
            Kill(Application.StartupPath & "\Roboczy.dat") : FileOpen(HorNum, Application.StartupPath & "\osoby\Horarne.txt", OpenMode.Random, , , 179)
            LastRecord = CShort(FileLen(Application.StartupPath & "\osoby\Horarne.txt") / 179)
            ' If the only record was deleted, the list stays empty and the method leaves with a
            ' placeholder text.
            If LastRecord = 0 Then
                Beep()
                MsgBox("Baza horoskopów horarnych jest pusta!", 48, "Usuwanie danych horarnych")
                cboHorarne.Text = "spis horoskopów horarnych według czasu zadania pytania"
                Exit Sub
            End If


            'Odtwarzanie indeksu pliku Horarne.txt:
            CurrentRecord = 1
            ' The list is rebuilt from the renumbered file, so each "[n]" suffix again matches the
            ' record position that the parsing at the top of the method depends on.
            While CurrentRecord <= LastRecord
                FileGet(HorNum, objH, CurrentRecord)
                Horarne = objH
                spis1 = Microsoft.VisualBasic.Trim(Horarne.rok) + "." + Horarne.miesiac + "." + Horarne.dzien + " " + Horarne.godzina + ":" + Horarne.minuty + ":" + Horarne.sekundy + "  " + Microsoft.VisualBasic.Trim(Horarne.miejscowosc) + " " + Microsoft.VisualBasic.Trim(Horarne.pytanie) + "   [" + Microsoft.VisualBasic.Trim(Str(CurrentRecord)) + "]"
                cboHorarne.Items.Add(spis1)
                CurrentRecord += CShort(1)
            End While
            ' After rebuilding, the first entry is selected, because the deleted entry no longer
            ' exists.
            cboHorarne.Text = cboHorarne.Items(0).ToString
            cboHorarne.Focus()
        End If
    End Sub

#End Region


#Region "Wprowadzanie nowych danych horarnych i dodawanie ich do pliku Horarne.txt"


    Private Sub cmdZapiszOsobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapiszOsobe.Click
        Dim lica As Integer
        ' LastRecord is read fresh here, so the duplicate scan and the append position reflect the
        ' current file length.
        LastRecord = CShort(FileLen(Application.StartupPath & "\osoby\Horarne.txt") / 179)
        If Microsoft.VisualBasic.Trim(txtMiasto.Text) = "" _
            Or Microsoft.VisualBasic.Trim(txtPanstwo.Text) = "" _
            Or Microsoft.VisualBasic.Trim(txtPytanie.Text) = "" _
            Or Microsoft.VisualBasic.Trim(txtStrefa.Text) = "" Then
            ' Missing fields are checked in a fixed order (city, country, question, zone), and
            ' focus goes to the first empty one.
            MsgBox("Uzupełnij dane horarne", 48, "Zapis nowych danych horarnych")
            If Microsoft.VisualBasic.Trim(txtMiasto.Text) = "" Then
                txtMiasto.Focus()
                Exit Sub
            End If
            If Microsoft.VisualBasic.Trim(txtPanstwo.Text) = "" Then
                txtPanstwo.Focus()
                Exit Sub
            End If
            If Microsoft.VisualBasic.Trim(txtPytanie.Text) = "" Then
                txtPytanie.Focus()
                Exit Sub
            End If
            If Microsoft.VisualBasic.Trim(txtStrefa.Text) = "" Then
                txtStrefa.Focus()
                Exit Sub
            End If
        Else


            'Upewnienie się, czy te dane nie są obecne w spisie:
            ptw = Microsoft.VisualBasic.Trim(txtPanstwo.Text)
            ' mpol is "p" only for the exact trimmed text "Polska". txtSzerMinuty_KeyPress later
            ' reads it to choose where Enter moves focus.
            If ptw = "Polska" Then
                mpol = "p"
            Else
                mpol = "z"
            End If
            Dim ii As Short, odp As Integer
            ' This is a linear scan of every record. Numeric fields are compared through CDbl, so
            ' the stored text and the picker values match as numbers. Seconds are always compared,
            ' even when liczSekundy is off.
            For ii = 1 To LastRecord
                FileGet(HorNum, objH, ii)
                Horarne = objH
                If CDbl(Horarne.rok) = Data.Value.Year _
                   And CDbl(Horarne.miesiac) = Data.Value.Month _
                   And CDbl(Horarne.dzien) = Data.Value.Day _
                   And CDbl(Horarne.godzina) = Czas.Value.Hour _
                   And CDbl(Horarne.minuty) = Czas.Value.Minute _
                   And CDbl(Horarne.sekundy) = Czas.Value.Second _
                   And Microsoft.VisualBasic.Trim(Horarne.miejscowosc) = Microsoft.VisualBasic.Trim(txtMiasto.Text) _
                   And Microsoft.VisualBasic.Trim(Horarne.panstwo) = Microsoft.VisualBasic.Trim(txtPanstwo.Text) _
                   And Microsoft.VisualBasic.Trim(Horarne.pytanie) = Microsoft.VisualBasic.Trim(Microsoft.VisualBasic.Left(txtPytanie.Text, 100)) Then
                    MsgBox("Dane horarne " + Microsoft.VisualBasic.Trim(Horarne.rok) + "." + Horarne.miesiac + "." + Horarne.dzien + " " + _
                        Horarne.godzina + ":" + Horarne.minuty + " znajdują się już w spisie horoskopów horarnych", 48, "Zapis nowych danych horarnych")
                    Exit Sub
                End If
            Next
            ' The two confirmation texts differ only in whether seconds are shown. Each number is
            ' formatted by taking two characters of Deklar.ng at position 2*n+1; for month 3 that
            ' means characters 7 and 8.
            If Deklar.liczSekundy = True Then
                odp = MsgBox("Czy na pewno chcesz zapisać horoskop horarny " _
                           + Data.Value.Year.ToString + "." _
                           + Mid(Deklar.ng, 2 * Data.Value.Month + 1, 2) + "." _
                           + Mid(Deklar.ng, 2 * Data.Value.Day + 1, 2) + " " _
                           + Mid(Deklar.ng, 2 * Czas.Value.Hour + 1, 2) + ":" _
                           + Mid(Deklar.ng, 2 * Czas.Value.Minute + 1, 2) + ":" _
                           + Mid(Deklar.ng, 2 * Czas.Value.Second + 1, 2) + " " _
                           + Microsoft.VisualBasic.Trim(txtMiasto.Text) + "   pytanie: " _
                           + Microsoft.VisualBasic.Trim(txtPytanie.Text) + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Zapis nowych danych horarnych")
            Else
                odp = MsgBox("Czy na pewno chcesz zapisać horoskop horarny " _
                           + Data.Value.Year.ToString + "." _
                           + Mid(Deklar.ng, 2 * Data.Value.Month + 1, 2) + "." _
                           + Mid(Deklar.ng, 2 * Data.Value.Day + 1, 2) + " " _
                           + Mid(Deklar.ng, 2 * Czas.Value.Hour + 1, 2) + ":" _
                           + Mid(Deklar.ng, 2 * Czas.Value.Minute + 1, 2) + " " _
                           + Microsoft.VisualBasic.Trim(txtMiasto.Text) + "   pytanie: " _
                           + Microsoft.VisualBasic.Trim(txtPytanie.Text) + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Zapis nowych danych horarnych")
            End If

            If odp = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' The values go into Horarne, which still holds the last record read by the
                ' duplicate scan, and each field is overwritten before the write.
                Horarne.rok = Data.Value.Year.ToString
                Horarne.miesiac = Mid(Deklar.ng, 2 * Data.Value.Month + 1, 2)
                Horarne.dzien = Mid(Deklar.ng, 2 * Data.Value.Day + 1, 2)
                Horarne.godzina = Mid(Deklar.ng, 2 * Czas.Value.Hour + 1, 2)
                Horarne.minuty = Mid(Deklar.ng, 2 * Czas.Value.Minute + 1, 2)
                Horarne.sekundy = Mid(Deklar.ng, 2 * Czas.Value.Second + 1, 2)
                Horarne.miejscowosc = Microsoft.VisualBasic.Trim(txtMiasto.Text)
                Horarne.panstwo = Microsoft.VisualBasic.Trim(txtPanstwo.Text)
                ' The coordinate spinners are converted with CInt and sliced from Deklar.ng in the
                ' same way as the date fields.
                Horarne.stopnieDlug = Mid(Deklar.ng, 2 * CInt(txtDlugStopien.Value) + 1, 2)
                Horarne.minutyDlug = Mid(Deklar.ng, 2 * CInt(txtDlugMinuty.Value) + 1, 2)
                Horarne.dlugoscGeog = txtWE.Text
                Horarne.stopnieSzer = Mid(Deklar.ng, 2 * CInt(txtSzerStopien.Value) + 1, 2)
                Horarne.minutySzer = Mid(Deklar.ng, 2 * CInt(txtSzerMinuty.Value) + 1, 2)
                Horarne.szerokoscGeog = txtNS.Text
                Horarne.strefa = txtStrefa.Text
                ' One letter records the house system. bezdom "t" takes priority over the sysd
                ' name.
                If Deklar.bezdom = "t" Then
                    Horarne.sysdom = "B"
                ElseIf Deklar.sysd = "Placidus" Then
                    Horarne.sysdom = "P"
                ElseIf Deklar.sysd = "Alcabitius" Then
                    Horarne.sysdom = "L"
                ElseIf Deklar.sysd = "Campanus" Then
                    Horarne.sysdom = "C"
                ElseIf Deklar.sysd = "Koch" Then
                    Horarne.sysdom = "K"
                ElseIf Deklar.sysd = "Porfiriusz" Then
                    Horarne.sysdom = "O"
                ElseIf Deklar.sysd = "Regiomontanus" Then
                    Horarne.sysdom = "R"
                ElseIf Deklar.sysd = "Równe od Asc" Then
                    Horarne.sysdom = "A"
                ElseIf Deklar.sysd = "Równe od MC" Then
                    Horarne.sysdom = "M"
                ElseIf Deklar.sysd = "Topocentryczne" Then
                    Horarne.sysdom = "T"
                ElseIf Deklar.sysd = "Całoznakowe" Then
                    Horarne.sysdom = "Z"
                End If
                ' Only the first 100 characters of the question are stored, and the duplicate
                ' check compares the same first 100 characters.
                Horarne.pytanie = Microsoft.VisualBasic.Left(txtPytanie.Text, 100)
                ' The new record is appended right after the last one, so its number equals the
                ' new record count.
                lica = LastRecord + 1
                FilePut(HorNum, Horarne, lica)


                'Pakowanie wprowadzanych danych horarnych do zmiennej spis na potrzeby Spisu:
                spis1 = Horarne.rok + "." + Horarne.miesiac + "." + Horarne.dzien + " " + Horarne.godzina + ":" + Horarne.minuty + ":" + Horarne.sekundy + " " + Microsoft.VisualBasic.Trim(Horarne.miejscowosc) + " " + Microsoft.VisualBasic.Trim(Horarne.pytanie) + "   [" + Microsoft.VisualBasic.Trim(Str(lica)) + "]"
                cboHorarne.Items.Add(spis1)


                'Przerzucanie tymczasowych danych znajdujących się na końcu pliku roboczego do właściwego pliku Horarne.txt:
                FileClose(HorNum) : FileOpen(HorNum, Application.StartupPath & "\osoby\Horarne.txt", OpenMode.Random, , , 179)
                LastRecord = CShort(FileLen(Application.StartupPath & "\osoby\Horarne.txt") / 179)     ' Tu the LOF property is unsuccessful b'cause of the "OpenMode.Random" 
                cboHorarne.Text = spis1
                MsgBox("Horoskop horarny " + Microsoft.VisualBasic.Trim(Horarne.rok) + "." + Horarne.miesiac + "." + Horarne.dzien + " " + Horarne.godzina + ":" + Horarne.minuty + ":" + Horarne.sekundy + " " + Microsoft.VisualBasic.Trim(Horarne.miejscowosc) + " " + Microsoft.VisualBasic.Trim(Horarne.pytanie) + " został dopisany do spisu horoskopów horarnych", 64, "Zapis nowych danych horoskopowych")
            End If
            ' The cursor is reset on both answers. On "No", nothing was changed and the wait
            ' cursor was never set.
            Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region


#Region "Procedury komponentu General"


    ''' <summary>
    ''' Clears the person and place fields and starts entry at the question box.
    ''' </summary>
    Private Sub cmdNowaOsoba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNowaOsoba.Click
        schowajOsobe()
        schowajMiasto()
        txtPytanie.Focus()
    End Sub


    ''' <summary>
    ''' nom is reset both before and after the field clearing. nowemiasto marks that a new place is
    ''' being entered. tetetka is set to "n" only when chkGMT is checked; otherwise tetka and
    ''' tetetka are both cleared.
    ''' </summary>
    Private Sub cmdNoweMiasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoweMiasto.Click
        nom = 0
        nowemiasto = True
        schowajMiasto()
        If chkGMT.Checked = True Then
            tetetka = "n"
        Else
            tetka = vbNullString : tetetka = vbNullString
        End If
        txtMiasto.Enabled = True
        txtMiasto.Focus()
        nom = 0
        spis2 = ""
    End Sub


    Private Sub txtMiasto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiasto.Leave
        ' The prompt appears only when a city was typed and all four coordinate boxes are empty.
        ' blokMsgBox is set at once, so leaving the box again does not repeat it until
        ' txtSzerMinuty_Enter clears the flag.
        If blokMsgBox = False And txtMiasto.Text <> vbNullString And txtDlugStopien.Text = vbNullString And txtDlugMinuty.Text = vbNullString And txtSzerStopien.Text = vbNullString And txtSzerMinuty.Text = "" Then
            blokMsgBox = True
            mt = Microsoft.VisualBasic.Trim(txtMiasto.Text)
            ' okinfo records the choice: 1 means the coordinates will be copied from a listed
            ' place, 2 means they will be entered by hand. The Polish option uses cboMiasta, and
            ' the other option uses cboTowns or the country list first.
            If optPolskie.Checked = True Then
                result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" + vbCrLf + vbCrLf + "Alternatywnie możesz sam wprowadzić współrzędne geograficzne nowej miejscowości nie korzystając ze spisu", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI")
                If result = vbYes Then
                    okinfo = 1
                    cboMiasta.Focus()
                Else
                    okinfo = 2
                    txtDlugStopien.Focus()
                End If
            Else
                result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne najbliższej miejscowości ze spisu miejscowości, a następnie je skorygować?" + vbCrLf + vbCrLf + "Alternatywnie możesz wybrać państwo z rozwijalnej listy państw, a następnie wprowadzić współrzędne geograficzne nowej miejscowości", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "WPROWADZANIE NOWEJ MIEJSCOWOŚCI")
                If result = vbYes Then
                    okinfo = 1
                    cboTowns.Focus()
                Else
                    okinfo = 2
                    cboPanstwo.BringToFront()
                    cboPanstwo.Focus()
                End If
            End If
        End If
    End Sub

#End Region


#Region "Opanowanie kodów klawiszowych"

    ''' <summary>
    ''' Entering the last coordinate box clears blokMsgBox, so the next new city typed can trigger
    ''' the prompt in txtMiasto_Leave again.
    ''' </summary>
    Private Sub txtSzerMinuty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Enter
        blokMsgBox = False
    End Sub


    ''' <summary>
    ''' Input is filtered only while the box is editable. Setting keyascii to 0 and marking the
    ''' event handled drops the key.
    ''' </summary>
    Private Sub txtSzerMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress
        Dim keyascii As Integer
        keyascii = Asc(e.KeyChar)
        If txtSzerMinuty.ReadOnly = False Then
            ' Enter is always swallowed. With an empty box it shows a warning and keeps focus;
            ' otherwise it moves to txtStrefa when mpol is "p", or to txtNS when it is not.
            If keyascii = 13 Then
                keyascii = 0
                If txtSzerMinuty.Text = vbNullString Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    txtSzerMinuty.Focus()
                Else
                    If mpol = "p" Then
                        txtStrefa.Focus()
                    Else
                        txtNS.Focus()
                    End If
                End If
            ElseIf keyascii <> 8 And (keyascii < 48 Or keyascii > 57) Then
                MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                keyascii = 0
            ElseIf Len(txtSzerMinuty.Text) = 2 And keyascii <> 8 Then
                keyascii = 0
            End If
            e.KeyChar = Chr(keyascii)
            If keyascii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

#End Region


End Class
