' Menu handlers of the main form that switch the program into a chosen chart or table mode by
' assigning shared mode variables (horoskop, lw, aw, bw, ctr, blokspis and others) and then
' opening the form that does the work. Most of them follow one order: set the mode, hide this form
' and the menus, show the target form, write the title or subtitle, then show this form again. The
' key submenus keep a single choice in kluczSekTer and rebuild their check marks from it whenever
' the pointer enters them. The save and load handlers move a selection of fixed stars or Arabic
' points between the gwiazda/arab flag arrays, the table grids and a comma-separated text file
' beside the executable.
Imports System.IO

Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

#Region "Planetarium"

    ''' <summary>
    ''' Runs on every pointer entry, so the Ceres and Eris items always follow the current wysCer
    ''' and wysEri flags rather than the state at the time the menu was built.
    ''' </summary>
    Private Sub mnuPlanetariusz_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlanetariusz.MouseEnter
        mnuPlanetaCeres.Enabled = wysCer
        mnuPlanetaEris.Enabled = wysEri
    End Sub

    ''' <summary>
    ''' Same synchronisation as the planetarium menu, applied to the rising and setting submenu.
    ''' </summary>
    Private Sub mnuWschodyiZachodyPlanet_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWschodyiZachodyPlanet.MouseEnter
        mnuWZCeres.Enabled = wysCer
        mnuWZEris.Enabled = wysEri
    End Sub

    ''' <summary>
    ''' Puts the program into the "taniec" mode with list blocking on and ctr reset to 0, then hands
    ''' control to frmTaniec while this form is briefly hidden and the menus are rebuilt.
    ''' </summary>
    Private Sub mnuTaniec_Click(sender As System.Object, e As System.EventArgs) Handles mnuTaniec.Click
        ctr = 0
        blokspis = True
        lw = "f"
        sc = "0"
        aw = "17"
        horoskop = "taniec"
        odkryj = "taniec"
        Me.Hide()
        frmMenuHide()
        frmTaniec.Show()
        ' menuHide runs before menuShow so the menu set is cleared and rebuilt for the new
        ' horoskop value rather than left over from the previous mode.
        menuHide()
        menuShow()
        wpiszTytuł()
        Me.Show()
    End Sub
#End Region

#Region "Klucz"
    ''' <summary>
    ''' Each key handler acts like a radio button: it unchecks the four sibling items, checks itself
    ''' and stores the key name in kluczSekTer, which is the only state the choice leaves behind.
    ''' </summary>
    Private Sub mnuKluczMCTimeTer_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczMCTimeTer.Click
        mnuKluczMCNaibodTer.Checked = False
        mnuKluczMCSolarTer.Checked = False
        mnuKluczRAMC361Ter.Checked = False
        mnuKluczArcRATer.Checked = False
        mnuKluczMCTimeTer.Checked = True
        kluczSekTer = "Time"
    End Sub

    Private Sub mnuKluczMCNaibodTer_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczMCNaibodTer.Click
        mnuKluczMCSolarTer.Checked = False
        mnuKluczMCTimeTer.Checked = False
        mnuKluczRAMC361Ter.Checked = False
        mnuKluczArcRATer.Checked = False
        mnuKluczMCNaibodTer.Checked = True
        kluczSekTer = "Naibod"
    End Sub

    Private Sub mnuKluczMCSolarTer_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczMCSolarTer.Click
        mnuKluczMCTimeTer.Checked = False
        mnuKluczMCNaibodTer.Checked = False
        mnuKluczRAMC361Ter.Checked = False
        mnuKluczArcRATer.Checked = False
        mnuKluczMCSolarTer.Checked = True
        kluczSekTer = "Solar"
    End Sub

    Private Sub mnuKluczArcRATer_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczArcRATer.Click
        mnuKluczMCNaibodTer.Checked = False
        mnuKluczMCSolarTer.Checked = False
        mnuKluczMCTimeTer.Checked = False
        mnuKluczRAMC361Ter.Checked = False
        mnuKluczArcRATer.Checked = True
        kluczSekTer = "ArcRA"
    End Sub

    ''' <summary>
    ''' The same radio pattern for the RAMC361 key of the tertiary menu.
    ''' </summary>
    Private Sub kluczRAMC361Ter_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczRAMC361Ter.Click
        mnuKluczMCNaibodTer.Checked = False
        mnuKluczMCSolarTer.Checked = False
        mnuKluczMCTimeTer.Checked = False
        mnuKluczArcRATer.Checked = False
        mnuKluczRAMC361Ter.Checked = True
        kluczSekTer = "RAMC361"
    End Sub

    ''' <summary>
    ''' The secondary key items write the same kluczSekTer variable as the tertiary ones, so picking
    ''' a key here also changes what the tertiary submenu shows as checked.
    ''' </summary>
    Private Sub mnuKluczMCTimeSek_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczMCTimeSek.Click
        mnuKluczMCNaibodSek.Checked = False
        mnuKluczMCSolarSek.Checked = False
        mnuKluczRAMC361Sek.Checked = False
        mnuKluczArcRASek.Checked = False
        mnuKluczMCTimeSek.Checked = True
        kluczSekTer = "Time"
    End Sub

    Private Sub mnuKluczMCNaibodSek_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczMCNaibodSek.Click
        mnuKluczMCTimeSek.Checked = False
        mnuKluczMCSolarSek.Checked = False
        mnuKluczRAMC361Sek.Checked = False
        mnuKluczArcRASek.Checked = False
        mnuKluczMCNaibodSek.Checked = True
        kluczSekTer = "Naibod"
    End Sub

    Private Sub mnuKluczMCSolarSek_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczMCSolarSek.Click
        mnuKluczMCTimeSek.Checked = False
        mnuKluczMCNaibodSek.Checked = False
        mnuKluczRAMC361Sek.Checked = False
        mnuKluczArcRASek.Checked = False
        mnuKluczMCSolarSek.Checked = True
        kluczSekTer = "Solar"
    End Sub

    Private Sub mnuKluczArcRASek_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczArcRASek.Click
        mnuKluczMCNaibodSek.Checked = False
        mnuKluczMCSolarSek.Checked = False
        mnuKluczMCTimeSek.Checked = False
        mnuKluczRAMC361Sek.Checked = False
        mnuKluczArcRASek.Checked = True
        kluczSekTer = "ArcRA"
    End Sub

    Private Sub mnuKluczRAMC361Sek_Click(sender As System.Object, e As System.EventArgs) Handles mnuKluczRAMC361Sek.Click
        mnuKluczMCNaibodSek.Checked = False
        mnuKluczMCSolarSek.Checked = False
        mnuKluczMCTimeSek.Checked = False
        mnuKluczArcRASek.Checked = False
        mnuKluczRAMC361Sek.Checked = True
        kluczSekTer = "RAMC361"
    End Sub

    ''' <summary>
    ''' The check marks are rebuilt from kluczSekTer on every entry; for example, after choosing
    ''' "Solar" in the tertiary menu, opening this menu checks only the Solar item. A value matching
    ''' none of the five names leaves all five unchecked.
    ''' </summary>
    Private Sub mnuKluczSekundarne_MouseEnter(sender As Object, e As EventArgs) Handles mnuKluczSekundarne.MouseEnter
        mnuKluczMCTimeSek.Checked = (kluczSekTer = "Time")
        mnuKluczMCNaibodSek.Checked = (kluczSekTer = "Naibod")
        mnuKluczMCSolarSek.Checked = (kluczSekTer = "Solar")
        mnuKluczArcRASek.Checked = (kluczSekTer = "ArcRA")
        mnuKluczRAMC361Sek.Checked = (kluczSekTer = "RAMC361")
    End Sub

    ''' <summary>
    ''' Mirror of the secondary refresh, reading the same kluczSekTer value.
    ''' </summary>
    Private Sub mnuKluczTercjarne_MouseEnter(sender As Object, e As EventArgs) Handles mnuKluczTercjarne.MouseEnter
        mnuKluczMCTimeTer.Checked = (kluczSekTer = "Time")
        mnuKluczMCNaibodTer.Checked = (kluczSekTer = "Naibod")
        mnuKluczMCSolarTer.Checked = (kluczSekTer = "Solar")
        mnuKluczArcRATer.Checked = (kluczSekTer = "ArcRA")
        mnuKluczRAMC361Ter.Checked = (kluczSekTer = "RAMC361")
    End Sub

#End Region

#Region "Tab3_DanePodst"
    ''' <summary>
    ''' When frm1 is open, it and this form are hidden and the menu is reloaded with wczytajMenu(0)
    ''' before the secondary progression mode is set, so the data form starts from the base menu.
    ''' </summary>
    Private Sub mnuHorProgSek_Click(sender As Object, e As EventArgs) Handles mnuHorProgSek.Click
        If formFrm1 = True Then
            frm1.Hide()
            Hide()
            wczytajMenu(0)
        End If
        horoskop = "progrSek"
        ctr = 1
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Identical to the secondary progression handler except for the "progrTer" mode value.
    ''' </summary>
    Private Sub mnuHorProgTer_Click(sender As Object, e As EventArgs) Handles mnuHorProgTer.Click
        If formFrm1 = True Then
            frm1.Hide()
            Hide()
            wczytajMenu(0)
        End If
        horoskop = "progrTer"
        ctr = 1
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Opens the data form in replay mode for a chart from the current list: horoskopbiezacy is set
    ''' and the window title and the draw button caption are changed before frmDane is shown, so the
    ''' form appears already relabelled.
    ''' </summary>
    Private Sub mnuSpisBiezacy_Click(sender As Object, e As EventArgs) Handles mnuSpisBiezacy.Click
        If formFrm1 = True Then
            frm1.Hide()
            Hide()
            wczytajMenu(0)
        End If
        horoskop = "radix"
        blokspis = False
        horoskopbiezacy = True
        Me.Hide()
        frmMenuHide()
        ctr = 1
        Me.Text = ("ASTROLOG 5.0 DEMO      Dane: HOROSKOP ZE SPISU BIEŻĄCEGO")
        frmDane.cmdWykreslHoroskop.Text = "Odtwórz horoskop"
        frmDane.Show()
        Me.Show()
    End Sub
#End Region

#Region "Zapis i wczytywanie punktów"

    ''' <summary>
    ''' Writes the numbers of the selected items as one comma-separated line, for example "3,17,42".
    ''' The file is opened only when the first selected item is found, so with nothing selected an
    ''' existing file is left untouched.
    ''' </summary>
    Private Sub mnuZapiszGwiazdy_Click(sender As System.Object, e As System.EventArgs) Handles mnuZapiszGwiazdy.Click
        Dim i As Short
        Dim lp As Byte = 0
        Dim nr As Byte
        ' FreeFile returns the next unused file number; it is narrowed to Byte to fit nr.
        nr = CByte(FreeFile())

        If horoskop = "gwiazdy133" Then
            For i = 1 To 135
                If gwiazda(i) = True Then
                    If lp = 0 Then
                        ' OpenMode.Output replaces any previous content of the file.
                        FileOpen(nr, Application.StartupPath + "\gwiazdy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                        ' Print writes without a line break, so each later number is appended to
                        ' the same line behind a comma.
                        Print(nr, i.ToString)
                        lp += 1
                    ElseIf lp < 30 Then
                        Print(nr, "," + i.ToString)
                        lp += 1
                    ElseIf lp = 30 Then
                        MsgBox("Można zapisać conajwyżej 30 wybranych gwiazd" + sciezynka, 64, "Zapis wybranych gwiazd")
                        FileClose(nr)
                        nr = 0
                        Exit For
                    End If
                End If
            Next
            ' lp holds the count actually written, at most 30, and is the number reported to the
            ' user.
            If lp = 0 Then MsgBox("Nie wybrano żadnych gwiazd" + sciezynka, 48, "Zapis wybranych gwiazd") Else MsgBox("Wybrane gwiazdy  (" + lp.ToString + ") zostały zapisane" + sciezynka, 64, "Zapis wybranych gwiazd")
        ElseIf horoskop = "arabskieTab" Then
            ' Same procedure for Arabic points, scanning indices 1 to 460 of arab and writing to
            ' arabskie.txt with the same limit of 30.
            For i = 1 To 460
                If arab(i) = True Then
                    If lp = 0 Then
                        FileOpen(nr, Application.StartupPath + "\arabskie.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                        Print(nr, i.ToString)
                        lp += 1
                    ElseIf lp < 30 Then
                        Print(nr, "," + i.ToString)
                        lp += 1
                    ElseIf lp = 30 Then
                        MsgBox("Można zapisać conajwyżej 30 punktów arabskich" + sciezynka, 64, "Zapis wybranych punktów arabskich")
                        FileClose(nr)
                        nr = 0
                        Exit For
                    End If
                End If
            Next
            If lp = 0 Then
                MsgBox("Nie wybrano żadnych punktów arabskich" + sciezynka, 48, "Zapis wybranych punktów arabskich")
            Else
                MsgBox("Wybrane punkty  (" + lp.ToString + ") arabskie zostały zapisane" + sciezynka, 64, "Zapis wybranych punktów arabskich")
            End If
        End If
        ' Closes the file at the end of every path, including the case where nothing was selected
        ' and no file was opened.
        FileClose(nr)
        nr = 0
    End Sub

    ''' <summary>
    ''' Reads the numbers saved by the save handler back in, marks each matching table row red and
    ''' sets the matching selection flag. lp counts only numbers that were found in the table, so
    ''' unknown numbers are skipped silently.
    ''' </summary>
    Private Sub mnuWczytajGwiazdy_Click(sender As System.Object, e As System.EventArgs) Handles mnuWczytajGwiazdy.Click
        Dim gwnr As Short = 0
        Dim lp As Byte = 0
        Dim nr As Byte
        nr = CByte(FreeFile())
        ''Odczyt gwiazd stałych
        If horoskop = "gwiazdy133" Then
            If File.Exists(Application.StartupPath + "\gwiazdy.txt") And Trim(Application.StartupPath + "\gwiazdy.txt") <> Nothing Then
                ' Input reads one comma-delimited value per call, so "3,17,42" yields 3, 17 and 42
                ' in turn.
                FileOpen(nr, Application.StartupPath + "\gwiazdy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                ' At most 30 values are read for stars, matching the save limit; the loop also
                ' stops early at end of file.
                For j As Short = 1 To 30
                    If EOF(nr) Then Exit For
                    Input(nr, gwnr)
                    ' Linear search of the 135 grid rows for the row whose first cell holds the
                    ' star number; the first match wins and ends the search.
                    For ng As Short = 1 To 135
                        If frmGwiazdy133.dgvTabela.Rows.Item(ng - 1).Cells(0).Value = gwnr Then
                            frmGwiazdy133.dgvTabela.Rows.Item(ng - 1).Cells(0).Style.BackColor = Color.Red
                            frmGwiazdy133.dgvTabela.Rows.Item(ng - 1).Cells(1).Style.BackColor = Color.Red
                            ' The star name is taken from the grid's second cell and trimmed,
                            ' producing a full-length copy in gw0 before any shortening.
                            gw0(gwnr) = Trim(frmGwiazdy133.dgvTabela.Rows.Item(ng - 1).Cells(1).Value.ToString)
                            gwLupa(gwnr) = Trim(gw0(gwnr))
                            ' gwLupa must be cut from gw0 before gw0 itself is shortened. For a
                            ' 12-character name, gwLupa keeps 8 characters and gw0 then keeps 4;
                            ' with the lines swapped, gwLupa would get only 4. A 5-character name
                            ' stays whole in both.
                            If Len(gwLupa(gwnr)) > 9 Then gwLupa(gwnr) = Strings.Left(gw0(gwnr), 8)
                            If Len(gw0(gwnr)) > 5 Then gw0(gwnr) = Strings.Left(gw0(gwnr), 4)
                            ' The selection flag is set only for a number found in the grid, which
                            ' keeps gwiazda consistent with the red rows.
                            gwiazda(gwnr) = True
                            lp = lp + 1
                            Exit For
                        End If
                    Next
                Next
            End If
            If lp = 0 Then MsgBox("Nie wczytano żadnych gwiazd", MsgBoxStyle.Exclamation, "Wczytanie wybranych gwiazd") Else MsgBox("Wybrane gwiazdy  (" + lp.ToString + ") zostały wczytane", MsgBoxStyle.Information, "Wczytanie wybranych gwiazd")
        ElseIf horoskop = "arabskieTab" Then
            If File.Exists(Application.StartupPath + "\arabskie.txt") And Trim(Application.StartupPath + "\arabskie.txt") <> Nothing Then
                FileOpen(nr, Application.StartupPath + "\arabskie.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                ' For Arabic points up to 40 values are read, each matched against the 460 rows of
                ' frmArabskie's grid; only the colour and the arab flag are set, with no names
                ' copied.
                For j As Short = 1 To 40
                    If EOF(nr) Then Exit For
                    Input(nr, gwnr)
                    For nap As Short = 1 To 460
                        If frmArabskie.dgvTabela.Rows.Item(nap - 1).Cells(0).Value = gwnr Then
                            frmArabskie.dgvTabela.Rows.Item(nap - 1).Cells(0).Style.BackColor = Color.Red
                            frmArabskie.dgvTabela.Rows.Item(nap - 1).Cells(1).Style.BackColor = Color.Red
                            arab(gwnr) = True
                            lp = lp + 1
                            Exit For
                        End If
                    Next
                Next
            End If
            If lp = 0 Then
                MsgBox("Nie wczytano żadnych punktów arabskich", MsgBoxStyle.Exclamation, "Wczytanie wybranych punktów arabskich")
            Else
                MsgBox("Wybrane punkty arabskie (" + lp.ToString + ") zostały wczytane", MsgBoxStyle.Information, "Wczytanie wybranych punktów arabskich")
            End If
        End If
        ' Runs for both modes; when no file was opened, the close has nothing to release.
        FileClose(nr)
        nr = 0
    End Sub

#End Region

#Region "Szerokosci gleb.auren.Ascend" 'tab 3
    ''' <summary>
    ''' Sets up the "cycles" table mode with graphics enabled and aspect-related settings cleared
    ''' (easp 0, bw empty, aspefem False) before frmPlanety is shown, so that form starts with those
    ''' values.
    ''' </summary>
    Private Sub mnuSzerokosci_Click(sender As Object, e As EventArgs) Handles mnuSzerokosci.Click
        horoskop = "cykle"
        lw = "f"
        aw = "18"
        cww = "n"
        easp = 0
        bw = ""
        aspefem = False
        tabele = 2
        Me.Hide()
        frmMenuHide()
        grafik = True
        frmPlanety.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

#End Region

#Region "GrupaGS,GłGor,Planety135Normal"

    ''' <summary>
    ''' Closes the star description form if it is the active one, so it is not left open over the
    ''' redrawn chart.
    ''' </summary>
    Private Sub mnuSabianskie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSabianskie.Click
        If foremka = "GwiazdOpis" Then
            frmGwiazdOpis.Close()
        End If
        ' In the astrolog mode ("#") the return-to-radix item is hidden and the dispositor and
        ' degree items are shown.
        If lw = "#" Then 'jezeli astrolog
            mnuDoradixu.Visible = False
            mnuDyspozytorzy.Visible = True
            mnuStopnie.Visible = True
        End If

        ToolTip = False
        odkryj = "sabiany"
        ' Moves derel from 1 to 3 when aw is "l"; any other derel value is left unchanged.
        If aw = "l" And derel = 1 Then derel = derel + 2
        wloz = True  'wlaczenie pobierania bitmapy w form_paint()
        wpiszTytuł()
        ' The chart itself is redrawn by refreshing frm1 after the mode and title change.
        frm1.Refresh()
    End Sub

    ''' <summary>
    ''' Same sequence as the Sabian handler but for the "stopLeon" mode, and it also resets the
    ''' shared counters lp and lk to 0 before the redraw.
    ''' </summary>
    Private Sub mnuPlanetarne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlanetarne.Click
        If foremka = "GwiazdOpis" Then
            frmGwiazdOpis.Close()
        End If
        If lw = "#" Then
            mnuDoradixu.Visible = False
            mnuDyspozytorzy.Visible = True
            mnuStopnie.Visible = True
        End If
        ToolTip = False
        odkryj = "stopLeon"
        If aw = "l" And derel = 1 Then derel = derel + 2
        lp = 0 : lk = 0
        wloz = True  'wlaczenie pobierania bitmapy w form_paint()
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    ''' <summary>
    ''' Both gender options of the editor are cleared before stopLeonEdyt runs, so the editor opens
    ''' with no gender chosen.
    ''' </summary>
    Private Sub mnuStopZodEdyt_Click(sender As Object, e As EventArgs) Handles mnuStopZodEdyt.Click
        frmEdytor.optKobieta.Checked = False
        frmEdytor.optMezczyzna.Checked = False
        stopLeonEdyt()
    End Sub
#End Region 'PlanetyE/W

    ''' <summary>
    ''' Opens the multi-planet search form with list blocking on and ctr 0.
    ''' </summary>
    Private Sub mnuWielePlanet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWielePlanet.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "4"
        horoskop = "wieleplanet"
        Me.Hide()
        frmMenuHide()
        frmSzukanie1.Show()
        Me.Show()
    End Sub

#Region "FiguryTranzytowe Efem.oraz savefiguras" 'tab4 efemerydy
    ''' <summary>
    ''' Sets typ to 1 together with the "figuryEfem" mode before the transit figures form is opened.
    ''' </summary>
    Private Sub mnuFiguryEfem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFiguryEfem.Click
        ctr = 0
        blokspis = True
        horoskop = "figuryEfem"
        typ = 1
        lw = "f"
        Me.Hide()
        frmMenuHide()
        frmFiguryTranzytowe.Show()
        Me.Show()
    End Sub
#End Region

    Private Sub mnuZestawm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#Region "PILLARS" 'Tab7Progresje
    ''' <summary>
    ''' Unlike the other data-form handlers, this one writes the subtitle before frmDane is shown.
    ''' </summary>
    Private Sub mnuTranzytypor_Click(sender As Object, e As EventArgs) Handles mnuTranzytypor.Click
        blokspis = True
        lw = "3"
        horoskop = "tranzytypor"
        Me.Hide()
        frmMenuHide()
        wpiszPodtytuł()
        frmDane.Show()
        Me.Show()
    End Sub

    ''' <summary>
    ''' pewu(p) becomes True only for p from 7 to 12 and False for the other twelve of 1..18, so
    ''' only that block of six is active for the three-year table.
    ''' </summary>
    Private Sub mnuTrzyletnie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTrzyletnie.Click
        lw = "t"
        For p As Short = 1 To 18 : pewu(p) = p > 6 And p < 13 : Next
        horoskop = "aspektyGraficzne"
        bw = "3"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Same settings as the three-year table except bw "1" in place of "3".
    ''' </summary>
    Private Sub mnuRoczne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoczne.Click
        lw = "t"
        For p As Short = 1 To 18 : pewu(p) = p > 6 And p < 13 : Next
        horoskop = "aspektyGraficzne"
        ctr = 3
        bw = "1"
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

#End Region

#Region "Kwadratura stawiane"

    ''' <summary>
    ''' The three contact modes differ only in the horoskop value; all use ctr 5 and leave list
    ''' selection unblocked.
    ''' </summary>
    Private Sub PoKrótszymŁukuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoKrótszymŁukuToolStripMenuItem.Click
        horoskop = "kontaktKrotTra"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub OdOsobyStarszejToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OdOsobyStarszejToolStripMenuItem.Click
        horoskop = "kontaktStarTra"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub OdOsobyMłodszejToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OdOsobyMłodszejToolStripMenuItem.Click
        horoskop = "kontaktMlodTra"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

#End Region

#Region "Progresje miesięczne"

    ''' <summary>
    ''' The progression and direction tables all use the "aspektyGraficzne" mode with ctr 3; lw
    ''' picks the method, aw the variant and bw the span ("1" or "3").
    ''' </summary>
    Private Sub mnuTabelaProgrTer_Click(sender As Object, e As EventArgs) Handles mnuTabelaProgrTer.Click
        lw = "o"
        aw = "3"
        horoskop = "aspektyGraficzne"
        bw = "1"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Secondary progressions over the three-year span, the bw "3" counterpart of the yearly
    ''' handler below.
    ''' </summary>
    Private Sub TrzeletnichToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuProgresjeSek3.Click
        lw = "o"
        aw = "2"
        horoskop = "aspektyGraficzne"
        bw = "3"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub RocznychToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuProgresjeSek1.Click
        lw = "o"
        aw = "2"
        horoskop = "aspektyGraficzne"
        bw = "1"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

#End Region

#Region "Sola-lunar oraz Pryncypały"

    ''' <summary>
    ''' Solar and primary directions use lw "j"; aw "2" selects solar and aw "1" primary, and bw
    ''' again chooses the span.
    ''' </summary>
    Private Sub mnuDyrekSol1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDyrekSol1.Click
        lw = "j"
        aw = "2"
        horoskop = "aspektyGraficzne"
        bw = "1"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuDyrekSol3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDyrekSol3.Click
        lw = "j"
        aw = "2"
        horoskop = "aspektyGraficzne"
        bw = "3"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuDyrekPry1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDyrekPry1.Click
        lw = "j"
        aw = "1"
        horoskop = "aspektyGraficzne"
        bw = "1"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuDyrekPry3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDyrekPry3.Click
        lw = "j"
        aw = "1"
        horoskop = "aspektyGraficzne"
        bw = "3"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

#End Region

#Region "ORBY"
    ''' <summary>
    ''' The menu caption doubles as the toggle state: "Pokaż orby" means the orbs are hidden, so a
    ''' click sets orby, recalculates the aspects and flips the caption. Nothing happens in the
    ''' "domyGraficzne" mode.
    ''' </summary>
    Private Sub mnuOrby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOrby.Click
        If horoskop <> "domyGraficzne" Then
            If mnuOrby.Text = "Pokaż orby" Then
                orby = True
                ' orby is assigned before the recalculation, and the caption is changed after it,
                ' so the flag and the caption always change together.
                frmAspektyG.obliczAspektyGraficzne()
                mnuOrby.Text = "Ukryj orby"
            Else
                orby = False
                frmAspektyG.obliczAspektyGraficzne()
                mnuOrby.Text = "Pokaż orby"
            End If
        End If
    End Sub
#End Region

#Region "ROCZNE MIEI=SIECZNE  TRANZYTY!!!" 'tab6 PILLARSSzukaniey
    Private Sub mnuMiesięczne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMiesięczne.Click
        lw = "t"
        ' pewu(p) is True for p = 1, 3, 4, 5 and 6 and False for 2 and 7..18, unlike the yearly
        ' setting, which enables 7 to 12.
        For p As Short = 1 To 18 : pewu(p) = p < 7 And p <> 2 : Next
        horoskop = "aspektyGraficzne"
        ctr = 3
        bw = "2"
        ' Only this handler also sets ew to "t", together with bw "2" for the monthly span.
        ew = "t"
        blokspis = True
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
#End Region
End Class
