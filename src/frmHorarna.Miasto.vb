' Manages the city and coordinate part of the horary form. Leaving the N/S box for a foreign place
' checks the six coordinate fields, turns them into signed decimal latitude and longitude, and
' picks a time-zone table and zone. Changing the zone box can convert between local mean time and
' zone time. The two buttons either append a Polish city to Miasta.dat or delete one from it; the
' file holds fixed 35-byte records and its number, miastaNum, stays open between calls. Resizing
' scales sixteen controls from stored base geometry. The handlers share module-level flags such as
' sc, sctab, nom, Mpol and blokMsgBox.
Imports System.IO

Partial Public Class frmHorarna
    Inherits Form

    ''' <summary>
    ''' Runs only for foreign places (Mpol "z") and only while blokMsgBox is clear; once set, the
    ''' flag makes every later leave of this box do nothing until other code clears it.
    ''' </summary>
    Private Sub txtNS_Leave(sender As Object, e As EventArgs) Handles txtNS.Leave
        If txtNS.Text = "N" Or txtNS.Text = "S" Then
            If Mpol = "z" Then
                If Not blokMsgBox Then
                    ' When any field is empty, the warning appears once and focus goes to the
                    ' first empty box, in this order: longitude degrees, longitude minutes, W/E,
                    ' latitude degrees, latitude minutes, N/S.
                    If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                        MsgBox("Uzupełnij współrzędne geograficzne", vbExclamation, "Wprowadzanie współrzędnych geograficznych")
                        blokMsgBox = True
                        If txtDlugStopien.Text = "" Then txtDlugStopien.Focus() : Exit Sub
                        If txtDlugMinuty.Text = "" Then txtDlugMinuty.Focus() : Exit Sub
                        If txtWE.Text = "" Then txtWE.Focus() : Exit Sub
                        If txtSzerStopien.Text = "" Then txtSzerStopien.Focus() : Exit Sub
                        If txtSzerMinuty.Text = "" Then txtSzerMinuty.Focus() : Exit Sub
                        If txtNS.Text = "" Then txtNS.Focus() : Exit Sub
                    End If
                    ' With GMT ticked, the zone is forced to "0" and no table lookup is done.
                    If chkGMT.Checked Then
                        txtStrefa.Focus()
                        sc = "0"
                        txtStrefa.Text = sc
                        zmiana = "n"
                    Else
                        ' Worked example: 52° 30' gives 52 + 30/60 = 52.5. West longitude and
                        ' south latitude are negated, so 21° 0' W becomes lm = -21.
                        bm = Val(txtSzerStopien.Text) + Val(txtSzerMinuty.Text) / 60
                        lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
                        If txtWE.Text = "W" Then lm = -lm
                        If txtNS.Text = "S" Then bm = -bm
                        ' The table lookup runs only while okinfo is 2; it is reset to 0 below, so
                        ' each arming gives one lookup.
                        If okinfo = 2 Then
                            Call ZnajdzTetke()
                            zmiana = "n"
                            ' If ZnajdzTetke rejects the place, focus returns to longitude degrees
                            ' and further warnings are suppressed.
                            If Akcept = False Then
                                blokMsgBox = True
                                txtDlugStopien.Focus()
                                Exit Sub
                            Else
                                txtStrefa.ReadOnly = True
                                ' The found table is kept in tetkamiast for the later save.
                                ' TabeleStref then decides, through tetetka and ypocz, whether the
                                ' table begins after the chosen date.
                                tetkamiast = tetka
                                txtTablica.Text = Trim(tetka)
                                TabeleStref()
                                If tetetka = "t" Then
                                    result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", vbQuestion + vbYesNo, "Określanie strefy czasowej")
                                    If result = vbYes Then
                                        ' Rounds to the nearest 15° meridian; Int floors. lm = 21
                                        ' gives Int(1.9) = 1, lm = -21 gives Int(-0.9) = -1, and
                                        ' lm = 22.5 gives exactly 2.
                                        sc = Int(lm / 15 + 0.5).ToString
                                        tetetka = "t"
                                    Else
                                        sc = "0"
                                        tetetka = "n"
                                    End If
                                    zmiana = "0"
                                End If
                                ' sc has to be set before the box text, because
                                ' txtStrefa_TextChanged reads sc rather than the box.
                                txtStrefa.Text = sc
                                Call OkreslCzasStrefowy()
                                ' strefazap keeps the zone that was finally applied.
                                strefazap = sc
                                okinfo = 0
                                cmdWykreslHoroskop.Focus()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtWE_TextChanged(sender As Object, e As EventArgs) Handles txtWE.TextChanged
        ' Arms the local/zone conversion prompt in txtStrefa_TextChanged.
        nom = 1
    End Sub

    Private Sub txtNS_TextChanged(sender As Object, e As EventArgs) Handles txtNS.TextChanged
        ' Same arming as for W/E: an edited hemisphere letter enables the conversion prompt.
        nom = 1
    End Sub


    ''' <summary>
    ''' Works from sc, not from txtStrefa.Text, so callers must assign sc first. Val("m") is 0, so
    ''' local time leaves stref at 0.
    ''' </summary>
    Private Sub txtStrefa_TextChanged(sender As Object, e As EventArgs) Handles txtStrefa.TextChanged
        stref = Val(sc)
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
            fraKomunikat.Visible = False
        Else
            Call OkreslCzasStrefowy()
        End If
        ' A prompt appears only when nom is 1, sc differs from sctab, and one of the two is "m".
        ' Switching between two numeric zones asks nothing. przelicz(1) converts zone to local
        ' time, and przelicz(0) converts local to zone time.
        If nom = 1 And sctab <> sc Then
            If sctab = "m" Or sc = "m" Then
                If sc = "m" Then
                    result = MsgBox("Czy chcesz przeliczyć czas strefowy na miejscowy?", vbYesNo, "Zmiana czasu miejscowego na strefowy")
                    If result = vbYes Then Call przelicz(1)
                ElseIf sctab = "m" Then
                    result = MsgBox("Czy chcesz przeliczyć czas miejscowy na strefowy?", vbYesNo, "Zmiana czasu strefowego na miejscowy")
                    If result = vbYes Then Call przelicz(0)
                End If
            End If
        End If
    End Sub

    Private Sub cmdZapiszMiasto_Click(sender As Object, e As EventArgs) Handles cmdZapiszMiasto.Click
        ' Any runtime error, including the conversion errors below, jumps to bledy and is reported
        ' by błąd.
        On Error GoTo bledy
        If spb = 1 Then Beep() : Exit Sub
        ' Only the exact text "Polska" counts as Polish. The file work below runs only when Mpol
        ' is "p".
        ptw = Trim(txtPanstwo.Text)
        If ptw = "Polska" Then
            Mpol = "p"
        Else
            Mpol = "z"
        End If
        Call MozliwoscWpisuMiast()
        If Akcept = False Then
            Beep()
            Exit Sub
        End If
        If optPolskie.Checked = True Then
            result = MsgBox("Czy na pewno chcesz dopisać " & Trim(txtMiasto.Text) & " Do spisu miejscowości polskich?", vbQuestion + vbYesNo, "Dopisywanie miejscowości Do spisu miejscowości polskich")
        Else
            result = MsgBox("Czy na pewno chcesz dopisać " & Trim(txtMiasto.Text) & " Do spisu miast zagranicznych?", vbQuestion + vbYesNo, "Dopisywanie miasta Do spisu miast zagranicznych")
        End If
        If result = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            If Mpol = "p" Then
                LastRecord = LastMiasta
                ' The shared handle is closed so Miasta.dat can be copied to Miasta.old, then
                ' reopened with the 35-byte record length the rest of the code uses.
                FileClose(miastaNum)
                FileCopy(Application.StartupPath & "\Miasta.dat", Application.StartupPath & "\Miasta.old")
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                For i As Short = 1 To LastRecord
                    ' A duplicate needs the same trimmed name and identical degrees and minutes
                    ' for both coordinates. Hemispheres are not compared, and the message always
                    ' prints E and N.
                    If Trim(miasto(i)) = Trim(txtMiasto.Text) And miastosd(i) = txtDlugStopien.Value And miastomd(i) = txtDlugMinuty.Value And miastoss(i) = txtSzerStopien.Value And miastoms(i) = txtSzerMinuty.Value Then
                        MsgBox("Miejscowość " & Trim(miasto(i)) & "  " & miastosd(i) & "°" & Mid(ng, 2 * miastomd(i) + 1, 2) & "E " & miastoss(i) & "°" & Mid(ng, 2 * miastoms(i) + 1, 2) & "N znajduje się już w pliku miasta.dat", vbExclamation, "Zapis nowej miejscowości")
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next
            End If
            If Mpol = "p" Then
                ' A tetkamiast that evaluates to 0 means no table is known yet. After ZnajdzTetke,
                ' swapString exchanges tetka and tetkamiast so the result lands in tetkamiast.
                If Val(tetkamiast) = 0 Then
                    Call ZnajdzTetke()
                    swapString(tetka, tetkamiast)
                    If tetkamiast = "0" Then
                        ' Chooses the advice text: a local-time zone, or a date not after ypocz,
                        ' points the user to a later date.
                        If tetetka = "m" Or sc = "m" Or y <= ypocz Then
                            MsgBox("Nie znaleziono tablicy stref czasowych miejscowości " & Trim(txtMiasto.Text) & vbCrLf & "Aby dodać miejscowość do spisu, wprowadź datę powyżej roku 1883 (wprowadzenie stref czasowych) i wskaż najbliższą miejscowość ze spisu miejscowości, lub skorzystaj z opcji menu Spisy - Miejscowości polskie", vbExclamation, "Zapis współrzędnych nowej miejscowości polskiej") : Exit Sub
                        Else
                            MsgBox("Nie znaleziono tablicy stref czasowych miejscowości " & Trim(txtMiasto.Text) & vbCrLf & "Aby dodać miejscowość do spisu, wskaż najbliższą miejscowość ze spisu miejscowości lub zdefiniuj możliwe strefy czasowe." & vbCrLf & "Możesz też skorzystać z opcji menu Spisy - Miejscowości polskie", vbExclamation, "Zapis współrzędnych nowej miejscowości polskiej") : Exit Sub
                        End If
                    Else
                        MsgBox("Tablicę stref czasowych miejscowości " & Trim(txtMiasto.Text) & " ustalono na podstawie analizy tablic stref pobliskich miejscowości", vbInformation, "Zapis współrzędnych nowej miejscowości polskiej")
                    End If
                End If
                CurrentRecord = LastRecord + 1
                ' The name is padded to 24 characters. A longer name gives Space a negative count,
                ' which raises an error that is handled at bledy.
                Miasta.miasto = Trim(txtMiasto.Text) & Space(24 - Len(Trim(txtMiasto.Text)))
                ' Each number is stored as a two-character slice of ng starting at 2*value+1; for
                ' value 7 that is characters 15–16. CByte fails outside 0–255.
                Miasta.stopnieDlug = Mid(ng, 2 * CByte(txtDlugStopien.Value) + 1, 2)
                Miasta.minutyDlug = Mid(ng, 2 * CByte(txtDlugMinuty.Value) + 1, 2)
                Miasta.stopnieSzer = Mid(ng, 2 * CByte(txtSzerStopien.Value) + 1, 2)
                Miasta.minutySzer = Mid(ng, 2 * CByte(txtSzerMinuty.Value) + 1, 2)
                Miasta.tablica = Trim(tetkamiast) & Space(3 - Len(Trim(tetkamiast)))
                ' bkod holds the zero-based record index, so encoding depends on position.
                ' Decoding right after the write with the same index restores plain text in Miasta
                ' for the list entry.
                bkod = CurrentRecord - 1
                kodujMiasto()
                FilePut(miastaNum, Miasta, CurrentRecord)
                bkod = CurrentRecord - 1
                odkodujMiasto()
                If miastaWczyt = 1 Then
                    ' The bracketed record number at the end is what cmdUsunMiasto_Click later
                    ' parses to find the record.
                    spis1 = Trim(Miasta.miasto) & "  " & Trim(Miasta.stopnieDlug) & "°" & Trim(Miasta.minutyDlug) & "'E " & Trim(Miasta.stopnieSzer) & "°" & Trim(Miasta.minutySzer) & "'N  [" & Trim(CurrentRecord) & "]"
                    cboMiasta.Items.Add(spis1)
                    cboMiasta.Text = spis1
                End If
                FileClose(miastaNum)
                ' Closing and reopening flushes the write so LastRecord can be recomputed from
                ' file length / 35. TransformujMiasta then runs with tranSpis set to 1.
                LastRecord = FileLen(Application.StartupPath & "\Miasta.dat") / 35
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                tranSpis = 1
                TransformujMiasta()
                MsgBox("Miejscowość " & Trim(txtMiasto.Text) & " została dopisana do pliku miasta.dat", vbInformation, "Zapis współrzędnych nowej miejscowości polskiej")
            End If
            Cursor = Cursors.Default
            Exit Sub
        End If
        Exit Sub
bledy:
        błąd()
    End Sub

    Private Sub cmdUsunMiasto_Click(sender As Object, e As EventArgs) Handles cmdUsunMiasto.Click
        Dim Obiekt As MiastaInfo
        Dim nazwa As String = ""
        Dim Recordczasu As Short
        ' The guards refuse deletion when no list is chosen, when the Polish list or file is not
        ' loaded, or when the file is empty.
        If spis2 = "" Or (optPolskie.Checked = True And miastaWczyt = 0) Then Beep() : Exit Sub
        If spis2 = "miasta" And FileLen(Application.StartupPath & "\Miasta.dat") / 35 = 0 Then Beep() : Exit Sub
        If spis2 = "miasta" And miastaWczyt = 0 Then Beep() : Exit Sub
        If spis2 = "miasta" Then
            ' Takes the last 7 characters and drops the final "]"; the loop then trims up to "[".
            ' Example: "...  [123]" gives "  [123" and then "[123". The loop expects a "[" in that
            ' tail.
            num = Mid(Strings.Right(cboMiasta.Text, 7), 1, 6)
        ElseIf spis2 = "town" Then
            num = Mid(Strings.Right(cboTown.Text, 7), 1, 6)
        ElseIf spis2 = "towns" Then
            num = Mid(Strings.Right(cboTowns.Text, 7), 1, 6)
        End If
        While Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        End While
        If spis2 = "miasta" Then
            ' The displayed name is the list text minus the bracket part and the two separating
            ' spaces. Only the Polish list can be deleted from.
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Strings.Left(cboMiasta.Text, Len(cboMiasta.Text) - Len(num) - 2) & "ze spisu ?", vbQuestion + vbYesNo, "Usuwanie miejscowości ze spisu miast polskich")
        Else
            MsgBox("Aby usunąć miejscowość " & Trim(txtMiasto.Text) & " musisz wybrać je ze spisu miast polskich lub zagranicznych", vbExclamation, "Usuwanie miejscowości ze spisu miast") : Exit Sub
        End If
        If result = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Dim pliknowy As Short = CByte(FreeFile())
            ' The record number is the text after "[", e.g. "[123" gives 123.
            ObecnyRecord = Strings.Right(num, Len(num) - 1)
            If spis2 = "miasta" Then
                nazwa = Strings.Left(cboMiasta.Text, Len(cboMiasta.Text) - Len(num) - 2)
            End If
            If spis2 = "miasta" Then
                Recordczasu = FileLen(Application.StartupPath & "\Miasta.dat") / 35
                FileOpen(pliknowy, Application.StartupPath & "\Roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            End If
            Dim i As Short = 1
            Dim i1 As Short = 1
            If spis2 = "miasta" Then
                FileGet(miastaNum, objM, ObecnyRecord)
                Miasta = objM
                While i <= Recordczasu
                    ' Every record except the deleted one is copied into Roboczy.dat. Later
                    ' records move down one slot and are re-encoded for their new position.
                    ' Deleting record 3 of 5: record 4 is decoded with bkod 3, encoded with bkod
                    ' 2, and written at slot 3. Earlier records keep their bytes unchanged.
                    If i <> ObecnyRecord Then
                        FileGet(miastaNum, objM, i)
                        Miasta = objM
                        If i > ObecnyRecord Then
                            bkod = i - 1
                            odkodujMiasto()
                            bkod = i1 - 1
                            kodujMiasto()
                        End If
                        Obiekt.miasto = Miasta.miasto
                        Obiekt.stopnieDlug = Miasta.stopnieDlug
                        Obiekt.minutyDlug = Miasta.minutyDlug
                        Obiekt.stopnieSzer = Miasta.stopnieSzer
                        Obiekt.minutySzer = Miasta.minutySzer
                        Obiekt.tablica = Miasta.tablica
                        FilePut(pliknowy, Obiekt, i1)
                        i1 = i1 + 1
                    End If
                    i = i + 1
                End While
                ' Both files are closed before the renames. The old backup is removed first so
                ' Miasta.dat can become Miasta.old, and the working file then takes the name
                ' Miasta.dat.
                FileClose(miastaNum)
                If File.Exists(Application.StartupPath & "\Miasta.old") Then Kill(Application.StartupPath & "\Miasta.old")
                Rename(Application.StartupPath & "\Miasta.dat", Application.StartupPath & "\Miasta.old")
                FileClose(pliknowy)
                Rename(Application.StartupPath & "\roboczy.dat", Application.StartupPath & "\Miasta.dat")
                MsgBox("Miejscowość " & nazwa & " została usunięta z pliku miasta.dat", vbInformation, "Usunięcie miejscowości ze spisu miast polskich")
                ' Reopens the rewritten file and rebuilds the derived list. Setting miastaWczyt to
                ' 2 before WczytSpisMiast refills the cleared combo.
                LastRecord = FileLen(Application.StartupPath & "\Miasta.dat") / 35
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                tranSpis = 1
                TransformujMiasta()
                cboMiasta.Items.Clear()
                miastaWczyt = 2
                WczytSpisMiast()
            End If
            Cursor = Cursors.Default
        End If
        ' Runs whether or not the deletion was confirmed.
        OkreslStan()
    End Sub

    Private Sub frmHorarna_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The sixteen entries pair by index with the stored base geometry kartaL, kartaT, kartaW,
        ' kartaH and kartaF used in the loop below.
        Dim controlsf3(15) As Control
        controlsf3(0) = cboHorarne
        controlsf3(1) = fraDaneOsob
        controlsf3(2) = fraDaneMiast
        controlsf3(3) = cboMiasta
        controlsf3(4) = cboTown
        controlsf3(5) = cboTowns
        controlsf3(6) = cmdWykreslHoroskop
        controlsf3(7) = cmdNowaOsoba
        controlsf3(8) = cmdZapiszOsobe
        controlsf3(9) = cmdUsunOsobe
        controlsf3(10) = cmdNoweMiasto
        controlsf3(11) = cmdZapiszMiasto
        controlsf3(12) = cmdUsunMiasto
        controlsf3(13) = fraMiasto
        controlsf3(14) = fraWładztwo
        controlsf3(15) = cmdWyjscie
        forma = "Horarna"
        Left = 0
        Top = 0
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43
        ' With lupka set, the scale is relative to a 990×667 base; a width of 1485 gives skalaX
        ' 1.5. skalaF takes the smaller of the two axes.
        If lupka Then
            skalaX = Width / 990
            skalaY = Height / 667
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1
            skalaY = 1
        End If
        ' Attaches the form to frmAstrolog, hides the parent (opacity 0) and starts its timer,
        ' then reloads local data.
        If blokuj And lupka Then
            MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajDaneLocal()
        End If
        ' zmianaRozmiaru marks that the lupka mode differs from the one last applied, which is
        ' kept in skalaFormy.
        zmianaRozmiaru = (lupka <> skalaFormy)
        ' At unit scale after a mode change, only the background is cleared and nothing is
        ' rescaled.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            BackgroundImage = Nothing
            Exit Sub
        End If
        ' Skips rescaling on a zero scale, or when the mode already applied equals the current
        ' one.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And Not zmianaRozmiaru) Then Exit Sub
        If Not (wybraneTlo = Color.FromArgb(64, 64, 64)) And zmianaRozmiaru Then BackgroundImage = Nothing
        If Not blokuj Then
            ' Each control gets its base box times the axis scales. The font is rebuilt at kartaF
            ' times skalaY, so a base of 10 at skalaY 1.5 becomes 15.
            For i4 As Byte = 0 To 15
                controlsf3(i4).Left = kartaL(i4) * skalaX
                controlsf3(i4).Top = kartaT(i4) * skalaY
                controlsf3(i4).Width = kartaW(i4) * skalaX
                controlsf3(i4).Height = kartaH(i4) * skalaY
                controlsf3(i4).Font = New Font(controlsf3(i4).Font.Name, kartaF(i4) * skalaY, controlsf3(i4).Font.Style, controlsf3(i4).Font.Unit)
            Next
            ' Czas width is 88 minus 30 times liczSekundy, scaled horizontally.
            Czas.Width = (88 - 30 * (liczSekundy)) * skalaX
        End If
        ' The sky background returns only when the chosen colour is not (64,64,64), the scale is 1
        ' or both axes enlarge, and wejscie is False.
        If Not (wybraneTlo = Color.FromArgb(64, 64, 64)) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then BackgroundImage = My.Resources.niebo3
        ' The applied mode is recorded only for unit or enlarging scales. Other scales leave
        ' zmianaRozmiaru set, so the next resize applies the scaling again.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
    End Sub


End Class
