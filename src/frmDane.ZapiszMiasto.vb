' Appends a new Polish locality to the random-access file Miasta.dat when its save button is
' clicked. The click is refused while spb equals 1, for any country other than "Polska", when
' MozliwoscWpisuMiast leaves Akcept false, or while cmdInfo is visible. After the user confirms,
' the file is backed up to Miasta.old and checked against the loaded arrays for a duplicate. The
' record is then encoded, written after the last record and decoded back, and the list and
' TransformujMiasta are refreshed.
Imports Microsoft.Win32.Registry
Imports System.Drawing.Color
Imports System.Drawing.Font

Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    Private Sub cmdZapiszMiasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapiszMiasto.Click
        ' Any run-time error jumps to blad, which hands it to błąd. The nom and nowemiasto flags
        ' are not reset on that path.
        On Error GoTo blad
        If spb = 1 Then
            Beep()
            Exit Sub
        End If
        ptw = Trim(txtPanstwo.Text)
        ' Only "Polska" passes, and it sets mpol to "p", which selects the write branch further
        ' down.
        Select Case ptw
            Case "Polska"
                mpol = "p"
            Case Else
                MsgBox("Wersja Demo ograniczona jest do miejscowości polskich", MsgBoxStyle.Information, "Formularz danych horoskopowych")
                Exit Sub
        End Select
        MozliwoscWpisuMiast()
        If Akcept = False Then
            Beep()
            Exit Sub
        End If
        ' While cmdInfo is visible, the zone table must be checked before a locality can be added.
        If cmdInfo.Visible Then MsgBox("Najpierw sprawdź tablicę stref po korekcie danych miejscowości", MsgBoxStyle.Exclamation, "Dopisywanie miejscowości do spisu") : Exit Sub
        nowemiasto = True
        nom = 3
        If Trim(txtPanstwo.Text) = "Polska" Then
            optPolskie.Checked = True
            result = MsgBox("Czy na pewno chcesz dopisać " & Trim(txtMiasto.Text) & " do spisu miejscowości polskich?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Dopisywanie miejscowości do spisu miejscowości polskich")
        Else
            optZagraniczne.Checked = True
            result = MsgBox("Czy na pewno chcesz dopisać " & Trim(txtMiasto.Text) & " do spisu miast zagranicznych?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Dopisywanie miasta do spisu miast zagranicznych")
        End If
        If result = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            tetkamiast = txtTablica.Text
            If mpol = "p" Then
                LastRecord = LastMiasta
                ' The file is closed so that Miasta.old gets a full copy. It is then reopened with
                ' a 35-byte record length, which every record position and the count below depend
                ' on.
                FileClose(miastaNum)
                FileCopy(Application.StartupPath & "\Miasta.dat", Application.StartupPath & "\Miasta.old")
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                Dim I1 As Short
                For I1 = 1 To LastRecord
                    ' A duplicate needs the same trimmed name and all four coordinate parts. It
                    ' stops the save before anything is written.
                    If Trim(miasto(I1)) = Trim(txtMiasto.Text) And miastosd(I1) = txtDlugStopien.Value And miastomd(I1) = txtDlugMinuty.Value And miastoss(I1) = txtSzerStopien.Value And miastoms(I1) = txtSzerMinuty.Value Then
                        MsgBox("Miejscowość " & (Trim(miasto(I1))) & "  " & miastosd(I1) & "°" & Mid(ng, (2 * miastomd(I1)) + 1, 2) & "E " & miastoss(I1) & "°" & Mid(ng, (2 * miastoms(I1)) + 1, 2) & "N " _
    & "znajduje się już w pliku miasta.dat", MsgBoxStyle.Exclamation, "Zapis nowej miejscowości")
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next
            End If
            If mpol = "p" Then
                ' If the table text is zero or non-numeric, Val returns 0 and ZnajdzTetke supplies
                ' the value in tetka.
                If Val(tetkamiast) = 0 Then
                    ZnajdzTetke()
                    tetkamiast = tetka
                    txtTablica.Text = Trim(tetka)
                End If
                ' The new record goes right after the last one. For example, with 500 records it
                ' is written as record 501.
                CurrentRecord = LastRecord + 1
                ' The name is padded to 24 characters. A longer name makes Space receive a
                ' negative count, which raises an error and goes to blad.
                Miasta.miasto = Trim(txtMiasto.Text) & Space(24 - Len(Trim(txtMiasto.Text)))
                ' Each coordinate is stored as the two characters of ng starting at 2*value+1. For
                ' example, 5 picks characters 11 and 12.
                Miasta.stopnieDlug = Mid(ng, (2 * Convert.ToByte(txtDlugStopien.Value)) + 1, 2)
                Miasta.minutyDlug = Mid(ng, (2 * Convert.ToByte(txtDlugMinuty.Value)) + 1, 2)
                Miasta.stopnieSzer = Mid(ng, (2 * Convert.ToByte(txtSzerStopien.Value)) + 1, 2)
                Miasta.minutySzer = Mid(ng, (2 * Convert.ToByte(txtSzerMinuty.Value)) + 1, 2)
                Miasta.tablica = Trim(tetkamiast) & Space(3 - Len(Trim(tetkamiast)))
                bkod = CurrentRecord - 1
                kodujMiasto()
                FilePut(miastaNum, Miasta, CurrentRecord)
                ' bkod is set again so decoding uses the same value as encoding, 500 for record
                ' 501.
                bkod = CurrentRecord - 1
                odkodujMiasto()
                ' The entry is added to and selected in the combo box only when the list has been
                ' loaded.
                If miastaWczyt = 1 Then
                    spis1 = Trim(Miasta.miasto) & "  " & Trim(Miasta.stopnieDlug) & "°" & Trim(Miasta.minutyDlug) & "'E " & Trim(Miasta.stopnieSzer) & "°" & Trim(Miasta.minutySzer) & "'N " _
    & " [" & Trim(CurrentRecord) & "]"
                    cboMiasta.Items.Add(spis1)
                    cboMiasta.Text = spis1
                End If
                FileClose(miastaNum)
                ' The record count is recomputed from the file size. For example, 17535 bytes
                ' divided by 35 gives 501.
                LastRecord = FileLen(Application.StartupPath & "\Miasta.dat") / 35
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                tranSpis = 1
                TransformujMiasta()
                MsgBox("Miejscowość " & Trim(txtMiasto.Text) & " została dopisana do pliku miasta.dat", MsgBoxStyle.Information, "Zapis współrzędnych nowej miejscowości polskiej")
            End If
            Cursor = Cursors.Default
        End If
        ' A declined confirmation also reaches this point, so the flags are cleared on every
        ' normal exit past the confirmation.
        nom = 0
        nowemiasto = False
        Exit Sub
blad:
        błąd()
    End Sub
End Class
