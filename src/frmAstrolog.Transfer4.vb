' Menu, tooltip and timer handlers of the main Astrolog window. Most chart menu items follow one
' pattern. Each writes the chart kind into the shared horoskop string and sets the shared flags
' ctr, tabele and blokspis, and sometimes lw, aw or cw. It then hides this window and its menus,
' opens an input or display form (frmDane, frmMiastaMR, frmDMR or frm1), refreshes the subtitle
' with wpiszPodtytuł and shows this window again. Option items keep grouped check marks in step
' with kluczPrym, lukprog and dn, and MouseEnter or Click handlers rebuild the marks from those
' values. The mundoskop item can derive equatorial values from an already computed radix chart,
' and the transfer item restores data from the Backup folder, optionally saving current files to
' Kopia first, then reopens the person database.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The magnifier's tooltip is attached to menuForm, not to imgLupa itself, so leaving the image
    ''' clears that text and resets the ToolTip flag.
    ''' </summary>
    Private Sub imgLupa_MouseLeave(sender As Object, e As System.EventArgs) Handles imgLupa.MouseLeave
        ToolTip1.SetToolTip(menuForm, Nothing)
        ToolTip = False
    End Sub

    ''' <summary>
    ''' The text is assigned only while the ToolTip flag is True, and the flag is cleared right
    ''' after, so later MouseMove events do not assign it again until the flag is set True once
    ''' more.
    ''' </summary>
    Private Sub imgLupa_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles imgLupa.MouseMove
        If ToolTip Then ToolTip1.SetToolTip(menuForm, "Powiększenie horoskopu")
        ToolTip = False
    End Sub

    ''' <summary>
    ''' Entering menuForm clears the magnifier text with the same reset as leaving imgLupa.
    ''' </summary>
    Private Sub menuForm_MouseEnter(sender As Object, e As System.EventArgs) Handles menuForm.MouseEnter
        ToolTip1.SetToolTip(menuForm, Nothing)
        ToolTip = False
    End Sub

    ''' <summary>
    ''' Rebuilds the three key check marks from kluczPrym by string comparison; a value matching
    ''' none of the three names leaves all three unchecked.
    ''' </summary>
    Private Sub mnuKlucz_MouseEnter(sender As Object, e As System.EventArgs)
        mnuKluczPtolemeusz.Checked = kluczPrym = "Ptolemeusz"
        mnuKluczNaibod.Checked = kluczPrym = "Naibod"
        mnuKluczSolar.Checked = kluczPrym = "Solar"
    End Sub
    ''' <summary>
    ''' Progression entry: frmDane collects the data, and tabele = 1 is the flag that mnuMundo_Click
    ''' later tests before closing frmLeonowe.
    ''' </summary>
    Private Sub mnuProgPryRzeczywiste_Click(sender As System.Object, e As System.EventArgs) Handles mnuProgPryRzeczywiste.Click
        horoskop = "progrPryRze"
        ctr = 0
        tabele = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
        Me.Show()
    End Sub
    Private Sub Mundoskop_Click(sender As System.Object, e As System.EventArgs) Handles mnuMundoskop.Click
        ' When formFrm1 is set, frm1 is hidden and wczytajMenu(0) is called before the mundoskop
        ' mode is set up.
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        typ = 1
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        ' Only a chart already in "radix" mode is converted in place and sent straight to frm1;
        ' any other mode just switches horoskop and asks for data in frmDane.
        If horoskop = "radix" Then
            horoskop = "mundoskop"
            nieradix = "Radix"
            ' The current name is kept in nazwimieA before czasgw, domy and pozycje run, in that
            ' order; the loop below then works on the s and va arrays as those calls leave them.
            nazwimieA = nazwimie
            czasgw()
            domy("")
            pozycje("")
            For i As Short = 1S To 20S
                ' With ved set, aya is added and the result folded into 0 to 360 with Int, which
                ' floors. Example: s = 350, aya = 20 gives 370 - 360*Int(1.03) = 10. At Zawalce
                ' the shift is undone: 10 - 20 = -10, then -10 - 360*Int(-0.03) = 350.
                If ved Then
                    s(i) = s(i) + aya
                    s(i) = s(i) - 360 * Int(s(i) / 360)
                End If
                ' Index 16 is always skipped. Indexes 6, 12, 17, 19 and 20 are skipped when their
                ' display flag is off. Indexes 6, 11, 12 and 17 are skipped whenever yyA is below
                ' -1 or above 2500. A skipped index keeps its old vaA, rekA and ygrekA values.
                If i = 16S Or (i = 6S And Not wysCer) Or (i = 12S And Not wysEri) Or (i = 17S And Not wysChi) _
                    Or (i = 19S And Not wysVtx) Or (i = 20S And Not wysPkt) _
                    Or ((i = 6S Or i = 11S Or i = 12S Or i = 17S) And (yyA < -1 Or yyA > 2500)) Then GoTo Zawalce
                ' And binds tighter than Or, so this reads i < 3 Or (i > 12 And i <> 17). Indexes
                ' 1, 2, 13, 14, 15, 18, 19 and 20 get recomputed, while 3 to 12 and 17 copy
                ' whatever rek and ygrek already hold.
                If i < 3S Or i > 12S And i <> 17S Then
                    If i > 2S Then vaA(i) = 0
                    ' The sine of the declination is built from va, s and eps; Atan(y / Sqrt(1 -
                    ' y²)) on the next line is the arcsine, and dividing by q brings the result
                    ' back to the unit of s.
                    ygrek(i) = Math.Sin(va(i) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q)
                    ygrek(i) = Math.Atan(ygrek(i) / Math.Sqrt(1.0# - ygrek(i) * ygrek(i))) / q
                    ' Index 14 takes its rek value from lc instead of the x1/y1 formula.
                    If i = 14S Then
                        rek(i) = lc
                    Else
                        x1 = Math.Cos(eps) * Math.Cos(va(i) * q) * Math.Sin(s(i) * q) - Math.Sin(eps) * Math.Sin(va(i) * q)
                        y1 = Math.Cos(va(i) * q) * Math.Cos(s(i) * q)
                        rek(i) = Math.Atan(x1 / y1)
                        ' CShort(True) is -1, so subtracting pi times it adds pi when y1 < 0, and
                        ' the next line adds pi2 when x1 < 0 and y1 > 0. This moves the Atan
                        ' result, which alone covers only two quadrants, into the quadrant that
                        ' the signs of x1 and y1 select.
                        rek(i) = rek(i) - pi * CShort(y1 < 0)
                        rek(i) = rek(i) - pi2 * CShort(x1 < 0 And y1 > 0)
                        rek(i) = rek(i) / q
                    End If
                End If
                ' The A arrays receive the values for every index not skipped above, including 3
                ' to 12 and 17, whose rek and ygrek were not recomputed here.
                vaA(i) = va(i)
                rekA(i) = rek(i)
                ygrekA(i) = ygrek(i)
Zawalce:
                If ved Then
                    s(i) = s(i) - aya
                    s(i) = s(i) - 360 * Int(s(i) / 360)
                End If
            Next i
            Me.Hide()
            ' wloz is set True before frm1 is shown, the same order used in mnuMundo_Click.
            wloz = True
            frm1.Show()
        Else
            horoskop = "mundoskop"
            frmDane.Show()
            wpiszPodtytuł()
        End If
        Me.Show()
    End Sub

    Private Sub mnuProgPryZodiakalne_Click(sender As System.Object, e As System.EventArgs) Handles mnuProgPryZodiakalne.Click
        horoskop = "progrPryZod"
        ctr = 0
        tabele = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuProgPryHorGou_Click(sender As System.Object, e As System.EventArgs) Handles mnuProgPryHorGou.Click
        horoskop = "progrPryGou"
        ctr = 1
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuProgPryOkresGou_Click(sender As System.Object, e As System.EventArgs) Handles mnuProgPryOkresGou.Click
        horoskop = "progrOkresPryGou"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The three key items act as one radio group: each click unchecks the other two and stores the
    ''' name in kluczPrym. iDruk(29) becomes 1 for Naibod and 0 for Ptolemeusz.
    ''' </summary>
    Private Sub mnuKluczNaibod_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczNaibod.Click
        mnuKluczPtolemeusz.Checked = False
        mnuKluczSolar.Checked = False
        mnuKluczNaibod.Checked = True
        kluczPrym = "Naibod"
        iDruk(29) = 1
    End Sub
    Private Sub mnuKluczPtolemeusz_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczPtolemeusz.Click
        mnuKluczNaibod.Checked = False
        mnuKluczSolar.Checked = False
        mnuKluczPtolemeusz.Checked = True
        kluczPrym = "Ptolemeusz"
        iDruk(29) = 0
    End Sub
    Private Sub mnuKluczSolar_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczSolar.Click
        mnuKluczPtolemeusz.Checked = False
        mnuKluczNaibod.Checked = False
        mnuKluczSolar.Checked = True
        ' The Solar choice leaves iDruk(29) at its previous value.
        kluczPrym = "Solar"
    End Sub
    Private Sub mnuProgPryFieldPlane_Click(sender As System.Object, e As System.EventArgs) Handles mnuProgPryFieldPlane.Click
        horoskop = "progrPryFie"
        ctr = 0
        tabele = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds the key marks from kluczPrym each time the submenu is entered, so they match
    ''' kluczPrym even if it changed elsewhere.
    ''' </summary>
    Private Sub mnuKluczPrym_MouseEnter(sender As Object, e As System.EventArgs) Handles mnuKluczPrym.MouseEnter
        mnuKluczPtolemeusz.Checked = kluczPrym = "Ptolemeusz"
        mnuKluczNaibod.Checked = kluczPrym = "Naibod"
        mnuKluczSolar.Checked = kluczPrym = "Solar"
    End Sub
    ''' <summary>
    ''' lukprog is True for the fraction option and False for degrees; mnuŁukProgresji_MouseEnter
    ''' rebuilds both marks from it.
    ''' </summary>
    Private Sub mnuŁukUłamek_Click(sender As System.Object, e As System.EventArgs) Handles mnuŁukUłamek.Click
        mnuŁukStopnie.Checked = False
        mnuŁukUłamek.Checked = True
        lukprog = True
    End Sub
    Private Sub mnuŁukStopnie_Click(sender As System.Object, e As System.EventArgs) Handles mnuŁukStopnie.Click
        mnuŁukUłamek.Checked = False
        mnuŁukStopnie.Checked = True
        lukprog = False
    End Sub
    Private Sub mnuŁukProgresji_MouseEnter(sender As Object, e As System.EventArgs) Handles mnuŁukProgresji.MouseEnter
        mnuŁukUłamek.Checked = lukprog
        mnuŁukStopnie.Checked = Not lukprog
    End Sub

    Private Sub Transfer4_Click(sender As System.Object, e As System.EventArgs) Handles mnuTransfer4.Click
        Dim osoby As String = Application.StartupPath & "\osoby"
        Dim kopia As String = Application.StartupPath & "\Kopia"
        Dim koment As String = Application.StartupPath & "\koment"
        Dim osoby_E As String = Application.StartupPath & "\Osoby_Excel"
        Dim opisy As String = Application.StartupPath & "\Opisy"
        Dim opisy_W As String = Application.StartupPath & "\Opisy_Word"
        Dim obrazy As String = Application.StartupPath & "\Obrazy"
        Dim obrazy_P As String = Application.StartupPath & "\Obrazy_pdf"
        Dim zakres As String = Application.StartupPath & "\Zakres"
        Dim backup As String = Application.StartupPath & "\Backup"
        Dim iPytKopia As Integer

        ' Declining the first question ends the handler before any file is closed or copied.
        iPytKopia = MsgBox("Czy chcesz wczytać dane z folderu Backup?",
                 (CType(vbQuestion, MsgBoxStyle)) Or vbYesNo, "Archiwizacja danych horoskopowych")
        If iPytKopia = vbNo Then Exit Sub

        tytuł = "ASTROLOG 5.0 DEMO      A R C H I W I Z A C J A   D A N Y C H   H O R O S K O P O W Y C H"
        ' The open person database is closed and BazaNum zeroed before files in its folder may be
        ' overwritten; it is reopened at the end of this handler.
        If BazaNum > 0 Then
            FileClose(BazaNum)
            BazaNum = 0
            If osobyWczyt = 1 Then
                osobyWczyt = 0
            End If
        End If

        ' Yes first saves the current folders and program files into Kopia; No goes directly to
        ' the restore.
        Dim iPyt As Integer = MsgBox("Przekopiowywane pliki archiwizacyjne z folderu Backup mogą nadpisać obecne pliki Astrologa" & vbCrLf &
                  "Czy chcesz zachować obecne pliki w folderze Kopia Astrologa?",
                  ((CType(vbQuestion, MsgBoxStyle)) Or vbYesNo), "Kopiowanie obecnych plików programu Astrolog do folderu Kopia")
        If iPyt = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            ' Kopia is created when missing so the CopyDirectory calls below have a destination
            ' root.
            If Not System.IO.Directory.Exists(Application.StartupPath & "\Kopia") Then
                My.Computer.FileSystem.CreateDirectory(kopia)
            End If

            Me.Text = tytuł & "      Kopiowanie pików folderu Osoby do folderu Kopia"
            ' CopyDirectory with overwrite True replaces same-named files in Kopia. Each of the
            ' eight source folders must exist, since none is checked before copying.
            My.Computer.FileSystem.CopyDirectory(osoby, kopia & "\Osoby", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Koment do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(koment, kopia & "\Koment", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Osoby_Excel do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(osoby_E, kopia & "\Osoby_Excel", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Opisy do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(opisy, kopia & "\Opisy", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Opisy_Word  do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(opisy_W, kopia & "\Opisy_Word", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Obrazy do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(obrazy, kopia & "\Obrazy", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Obrazy_PDF do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(obrazy_P, kopia & "\Obrazy_PDF", True)

            Me.Text = tytuł & "      Kopiowanie pików folderu Zakres do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(zakres, kopia & "\Zakres", True)

            Me.Text = tytuł & "      Kopiowanie pików programowych folderu Backup do folderu Kopia"

            ' Program files are copied one by one and none is checked for existence first, so each
            ' must be present in the program folder.
            FileCopy(Application.StartupPath & "\domy.txt", kopia & "\domy.txt")
            FileCopy(Application.StartupPath & "\Spisy.txt", kopia & "\spisy.txt")
            FileCopy(Application.StartupPath & "\ustaw.txt", kopia & "\ustaw.txt")
            FileCopy(Application.StartupPath & "\wedyjska.txt", kopia & "\wedyjska.txt")
            FileCopy(Application.StartupPath & "\władztwo.txt", kopia & "\władztwo.txt")
            FileCopy(Application.StartupPath & "\zegar.txt", kopia & "\zegar.txt")
            ' miasta.dat is closed before it is copied and opened again after, on a free file
            ' number if it was not open.
            If miastaNum > 0 Then FileClose(miastaNum) Else miastaNum = FreeFile()
            FileCopy(Application.StartupPath & "\Miasta.dat", kopia & "\miasta.dat")
            FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            MsgBox("Przekopiowano pliki programu AStrolog do folderu Kopia",
                      CType(MsgBoxStyle.Information, MsgBoxStyle), "Kopiowanie plków do folderu Kopia programu Astrolog")
            Me.Cursor = Cursors.Default
        End If


        ' Only the Backup subfolders Osoby, Koment, Opisy, Opisy_Word, Obrazy, Obrazy_PDF and
        ' Zakres are restored, each only if it exists, overwriting files of the same name.
        Me.Cursor = Cursors.WaitCursor
        If System.IO.Directory.Exists(backup & "\Osoby") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Osoby"
            My.Computer.FileSystem.CopyDirectory(backup & "\Osoby", osoby, True)
        End If

        If System.IO.Directory.Exists(backup & "\Koment") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Koment"
            My.Computer.FileSystem.CopyDirectory(backup & "\Koment", koment, True)
        End If

        If System.IO.Directory.Exists(backup & "\Opisy") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Opisy"
            My.Computer.FileSystem.CopyDirectory(backup & "\Opisy", opisy, True)
        End If

        If System.IO.Directory.Exists(backup & "\Opisy_Word") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Opisy_Word"
            My.Computer.FileSystem.CopyDirectory(backup & "\Opisy_Word", opisy_W, True)
        End If

        If System.IO.Directory.Exists(backup & "\Obrazy") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Obrazy"
            My.Computer.FileSystem.CopyDirectory(backup & "\Obrazy", obrazy, True)
        End If

        If System.IO.Directory.Exists(backup & "\Obrazy_PDF") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Obrazy_PDF"
            My.Computer.FileSystem.CopyDirectory(backup & "\Obrazy_PDF", obrazy_P, True)
        End If

        If System.IO.Directory.Exists(backup & "\Zakres") = True Then
            Me.Text = tytuł & "      Kopiowanie pików archiwizacyjnych folderu Backup do folderu Zakres"
            My.Computer.FileSystem.CopyDirectory(backup & "\Zakres", zakres, True)
        End If

        ' The program files are restored only when Backup itself exists, but then each listed file
        ' must be present there.
        If System.IO.Directory.Exists(backup) Then
            Me.Text = tytuł & "      Kopiowanie plików programowych folderu AStrolog do folderu Backup"

            FileCopy(backup & "\domy.txt", Application.StartupPath & "\domy.txt")
            FileCopy(backup & "\spisy.txt", Application.StartupPath & "\Spisy.txt")
            FileCopy(backup & "\ustaw.txt", Application.StartupPath & "\ustaw.txt")
            FileCopy(backup & "\wedyjska.txt", Application.StartupPath & "\wedyjska.txt")
            FileCopy(backup & "\władztwo.txt", Application.StartupPath & "\władztwo.txt")
            FileCopy(backup & "\zegar.txt", Application.StartupPath & "\zegar.txt")
            ' Miasta.dat gets the same close-copy-reopen treatment as in the Kopia branch, so it
            ' is not held open while being replaced and is afterwards open again with record
            ' length 35.
            If miastaNum > 0 Then FileClose(miastaNum) Else miastaNum = FreeFile()
            FileCopy(backup & "\miasta.dat", Application.StartupPath & "\Miasta.dat")
            FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
        End If

        MsgBox("Przekopiowano pliki archiwizacyjne z folderu Backup do folderów programu Astrolog",
               CType(MsgBoxStyle.Information, MsgBoxStyle), "Kopiowanie archiwizacyjnych plików z folderu Backup Astrologa")

        ' The database named by spistemat(0) is reopened on a fresh file number with 270-byte
        ' records. LastRecord is the file length divided by 270, so a 2700-byte file gives 10. An
        ' empty file gives 0, which is raised to 1, and CurrentRecord restarts at 1.
        BazaNum = FreeFile()
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
        FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        LastRecord = CShort(FileLen(bazadat) / 270)
        If LastRecord = 0 Then LastRecord = 1
        CurrentRecord = 1

        ' The title is reset to the plain program name, replacing the progress text written during
        ' copying.
        Me.Text = "ASTROLOG 5.0 DEMO"
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Unlike the data-entry items, this sets aw and bw, sets wloz and opens frm1 directly, without
    ''' frmDane.
    ''' </summary>
    Private Sub mnuMundo_Click(sender As System.Object, e As System.EventArgs) Handles mnuMundo.Click
        horoskop = "mundoskop"
        lw = ""
        aw = "ingres"
        bw = "mundo"
        typ = 1
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        ' A table view left open (tabele = 1) is closed and the flag cleared before frm1 is shown.
        If tabele = 1 Then
            frmLeonowe.Close()
            tabele = 0
        End If
        wpiszPodtytuł()
        wloz = True
        frm1.Show()
        Me.Show()
    End Sub
    Private Sub UstawieniaUzytkownika_Click(sender As System.Object, e As System.EventArgs) Handles mnuUstawieniaUzytkownika.Click
        wyraz = Nothing
        frmMenuHide()
        Me.Hide()
        frmUstawienia.Show()
        Me.Show()
    End Sub
    ''' <summary>
    ''' One-shot timer: it stops itself on the first tick and starts Timer2 only when the window is
    ''' in "menu" mode and animek is set.
    ''' </summary>
    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        Timer3.Stop()
        If horoskop = "menu" AndAlso animek Then Timer2.Start()
    End Sub
    Private Sub mnuPrzestrzen_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrzestrzen.Click
        horoskop = "przestrzen"
        ' lw "e": glowka hands the chart to glowka2, which draws the local space (przestrz).
        lw = "e"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' This opens the Vedic settings form. It uses menuHide rather than frmMenuHide and also hides
    ''' frm1.
    ''' </summary>
    Private Sub mnuUstawWed_Click(sender As System.Object, e As System.EventArgs) Handles mnuUstawWed.Click
        Me.Hide()
        frm1.Hide()
        menuHide()
        frmWedyjska.Show()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The three-person contact chart is the only item here that sets ctr to 7.
    ''' </summary>
    Private Sub mnuDlaTrzechOsób_Click(sender As System.Object, e As System.EventArgs) Handles mnuDlaTrzechOsób.Click
        horoskop = "kontaktTrzy"
        ctr = 7
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuGwiazd38_Click(sender As System.Object, e As System.EventArgs) Handles mnuGwiazd38.Click
        horoskop = "gwiazdy38"
        lw = "g"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuArabskieTab_Click(sender As System.Object, e As System.EventArgs) Handles mnuArabskieTab.Click
        horoskop = "arabskieTab"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuArabskieTra_Click(sender As System.Object, e As System.EventArgs) Handles mnuArabskieTra.Click
        horoskop = "arabskieOkres"
        lw = "q"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuArabskieRad_Click(sender As System.Object, e As System.EventArgs) Handles mnuArabskieRad.Click
        horoskop = "arabskieRad"
        lw = "q"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Daytime or night-time birth is stored as dn = 45 or 43, copied into iDruk(22) and saved at
    ''' once with ZapiszUstawienia.
    ''' </summary>
    Private Sub mnuUrodzenieNocneTak_Click(sender As System.Object, e As System.EventArgs) Handles mnuUrodzenieNocneTak.Click
        mnuUrodzenieNocneNie.Checked = False
        mnuUrodzenieNocneTak.Checked = True
        dn = 45
        iDruk(22) = dn
        ZapiszUstawienia()
    End Sub
    Private Sub mnuUrodzenieNocneNie_Click(sender As System.Object, e As System.EventArgs) Handles mnuUrodzenieNocneNie.Click
        mnuUrodzenieNocneTak.Checked = False
        mnuUrodzenieNocneNie.Checked = True
        dn = 43
        iDruk(22) = dn
        ZapiszUstawienia()
    End Sub
    Private Sub mnuGwiazd126_Click(sender As System.Object, e As System.EventArgs) Handles mnuGwiazd126.Click
        horoskop = "gwiazdy133"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuPrecesja_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrecesja.Click
        horoskop = "gwiazdyPrecesja"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' This item opens frmDMR instead of frmDane and sets lw, sc and aw before it.
    ''' </summary>
    Private Sub mnuGwiazdSfer_Click(sender As System.Object, e As System.EventArgs) Handles mnuGwiazdSfer.Click
        horoskop = "gwiazdySfer"
        ctr = 0
        blokspis = True
        lw = "g"
        sc = "0"
        aw = "0"
        Me.Hide()
        frmMenuHide()
        frmDMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds the night-birth marks from dn when the menu opens; a dn other than 45 or 43 leaves
    ''' both unchecked.
    ''' </summary>
    Private Sub mnuArabskie_Click(sender As System.Object, e As System.EventArgs) Handles mnuArabskie.Click
        mnuUrodzenieNocneTak.Checked = dn = 45
        mnuUrodzenieNocneNie.Checked = dn = 43
    End Sub
    Private Sub mnuFirdaria_Click(sender As System.Object, e As System.EventArgs) Handles mnuFirdaria.Click
        horoskop = "firdaria"
        ctr = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Hover colouring: black while the mouse moves over the item, gold again after it leaves;
    ''' mnuWedyjska uses the same pair.
    ''' </summary>
    Private Sub mnuTradycyjna_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuTradycyjna.MouseLeave
        mnuTradycyjna.ForeColor = System.Drawing.Color.Gold
    End Sub
    Private Sub mnuTradycyjna_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuTradycyjna.MouseMove
        mnuTradycyjna.ForeColor = System.Drawing.Color.Black
    End Sub
    Private Sub mnuWedyjska_MouseLeave(sender As Object, e As System.EventArgs) Handles mnuWedyjska.MouseLeave
        mnuWedyjska.ForeColor = System.Drawing.Color.Gold
    End Sub
    Private Sub mnuWedyjska_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuWedyjska.MouseMove
        mnuWedyjska.ForeColor = System.Drawing.Color.Black
    End Sub
    ''' <summary>
    ''' Planetary hours take a place and time through frmMiastaMR rather than frmDane.
    ''' </summary>
    Private Sub GodzinyPlanetarne_Click(sender As System.Object, e As System.EventArgs) Handles mnuGodzinyPlanetarne.Click
        horoskop = "godzinaplanetarna"
        ctr = 1
        tabele = 1
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Both nakshatra items use frmMiastaMR and differ only in cw, "2" here and "1" in
    ''' NakshatryS_Click; neither calls wpiszPodtytuł.
    ''' </summary>
    Private Sub NakshatryK_Click(sender As System.Object, e As System.EventArgs) Handles mnuNakshatryK.Click
        ctr = 0
        tabele = 1
        blokspis = True
        horoskop = "nakshatry"
        cw = "2"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The Vedic chart sets ved = True; the Mundoskop handler tests ved before applying the aya
    ''' shift.
    ''' </summary>
    Private Sub HoroskopWedyjski_Click(sender As System.Object, e As System.EventArgs) Handles mnuHoroskopWedyjski.Click
        ctr = 1
        orient = orient
        blokspis = True
        lw = Nothing
        horoskop = "wedyjska"
        ved = True
        ' ayan defaults to "L" when it is Nothing; wed(1) and wed(2) are read into stylWed and
        ' division only after wczytajUstawWed has been called.
        If ayan = Nothing Then ayan = "L"
        wczytajUstawWed()
        stylWed = wed(1)
        division = wed(2)
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub NakshatryS_Click(sender As System.Object, e As System.EventArgs) Handles mnuNakshatryS.Click
        ctr = 0
        tabele = 1
        blokspis = True
        horoskop = "nakshatry"
        cw = "1"
        Me.Hide()
        frmMenuHide()
        frmMiastaMR.Show()
        Me.Show()
    End Sub
End Class
