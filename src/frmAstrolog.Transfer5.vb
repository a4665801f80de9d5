' Restores the program's data folders and text files from the external C:\AStrolog_Kopia_Danych
' folder, optionally saving the current ones into a Kopia folder under the startup path first. It
' then reopens the shared random-access files through the handles miastaNum (Miasta.dat, 35-byte
' records) and BazaNum (the current osoby .dat, 270-byte records). Other handlers set the shared
' horoskop mode string and flags such as ctr, blokspis and wloz, then either show frmDane or
' repaint frm1 so it draws the chosen chart. The imgPDF handler looks for a printer whose name
' contains "pdf" and prints frm1 or frmDruk to it, saving and restoring atrament and lupka around
' the job.
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.IO
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the open person database is closed before its folder can be overwritten,
    ''' Miasta.dat is closed before each copy and reopened afterwards on the same handle, and
    ''' BazaNum is reopened only after every copy is done.
    ''' </summary>
    Private Sub mnuTransfer5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransfer5.Click
        Dim folder0 As String
        Dim folder1 As String
        Dim folder2 As String
        Dim folder3 As String
        Dim folder4 As String
        Dim folder5 As String
        Dim folder6 As String
        Dim folder7 As String
        Dim folder8 As String
        Dim folder9 As String
        Dim odp As MsgBoxResult 'odpowiedź MsgBox

        'sprawdzenie czy istnieje folder zewnętrzny Astrolog_Kopia_Danych
        If Directory.Exists("C:\AStrolog_Kopia_Danych") Then
        Else
            ' Without the external folder the handler returns before asking anything, so no file,
            ' handle or title is touched.
            MsgBox("Brak folderu zewnętrznego C:\AStrolog_Kopia_Danych", MsgBoxStyle.Exclamation, "Wczytywanie danych archiwizacyjnych")
            Return
        End If
        folder0 = Application.StartupPath & "\Kopia"
        folder1 = "C:\AStrolog_Kopia_Danych\Osoby"
        folder2 = "C:\AStrolog_Kopia_Danych\Koment"
        folder3 = "C:\AStrolog_Kopia_Danych\Osoby_Excel"
        folder4 = "C:\AStrolog_Kopia_Danych\Opisy"      'inna lokacja pozwala ominąć stare opisy uzupełniane nim pojawił się edytor word
        folder5 = "C:\AStrolog_Kopia_Danych\Opisy_Word"
        folder6 = "C:\AStrolog_Kopia_Danych\Obrazy"
        folder7 = "C:\AStrolog_Kopia_Danych\Obrazy_PDF"
        folder8 = "C:\AStrolog_Kopia_Danych\Zakres"
        ' folder9 is the root itself, holding the loose text files and miasta.dat that are copied
        ' one by one below.
        folder9 = "C:\AStrolog_Kopia_Danych"

        odp = MsgBox("Czy chcesz wczytać dane z zewnętrznego folderu AStrolog_Kopia_Danych?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Archiwizacja danych horoskopowych")
        ' Answering No leaves everything as it was; the title and the open files are only changed
        ' after this point.
        If odp = MsgBoxResult.No Then Exit Sub

        tytuł = "ASTROLOG 5.0 DEMO" & "      " & "A R C H I W I Z A C J A" & "   " & "D A N Y C H" & "   " & "H O R O S K O P O W Y C H"
        'zamknięcie pliku w otwartym formularzu
        If BazaNum > 0 Then
            ' The person database must be closed here because its .dat file under osoby may be
            ' replaced by the restore; osobyWczyt is cleared together with the handle.
            FileClose(BazaNum)
            BazaNum = 0
            If osobyWczyt = 1 Then
                osobyWczyt = 0
            End If
        End If

        odp = MsgBox("Przekopiowywane pliki archiwizacyjne z folderu Astrolog_Kopia_Danych mogą nadpisać obecne pliki Astrologa" & vbNewLine & _
        "Czy chcesz zachować obecne pliki Astrologa w jego folderze Kopia?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Kopiowanie obecnych plików programu Astrolog do folderu Kopia")

        ' The backup runs only on Yes; every folder and file named in this block must exist under
        ' the startup path, and CopyDirectory with overwrite True replaces same-named files left
        ' in Kopia by an earlier backup.
        If odp = MsgBoxResult.Yes Then
            'kopiowanie plików programu do folderu Kopia jeżli jest taka potrzeba - zabezpieczenie przed impertynencją
            Me.Cursor = Cursors.WaitCursor
            'instalacja przeciw ewentualnego braku składnika aplikacji
            If Directory.Exists(Application.StartupPath & "\Kopia") Then
            Else
                ' Kopia is created on first use, so the CopyDirectory calls below always have a
                ' parent folder.
                My.Computer.FileSystem.CreateDirectory(folder0)
            End If

            ' Progress is reported only through the title bar, each step appending its own text to
            ' tytuł.
            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Osoby do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\osoby", folder0 & "\Osoby", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Koment do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Koment", folder0 & "\Koment", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Osoby_Excel do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Osoby_Excel", folder0 & "\Osoby_Excel", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Opisy do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Opisy", folder0 & "\Opisy", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Opisy_Word do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Opisy_Word", folder0 & "\Opisy_Word", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Obrazy do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Obrazy", folder0 & "\Obrazy", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Obrazy_PDF do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Obrazy_PDF", folder0 & "\Obrazy_PDF", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików folderu Zakres do folderu Kopia"
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Zakres", folder0 & "\Zakres", True)

            Me.Text = tytuł & "      " & "Kopiowanie pików programowych do folderu Kopia"
            Dim file1 As String = Application.StartupPath & "\" & "domy.txt"
            FileCopy(file1, folder0 & "\domy.txt")

            file1 = Application.StartupPath & "\" & "spisy.txt"
            FileCopy(file1, folder0 & "\spisy.txt")

            file1 = Application.StartupPath & "\" & "ustaw.txt"
            FileCopy(file1, folder0 & "\ustaw.txt")

            file1 = Application.StartupPath & "\" & "wedyjska.txt"
            FileCopy(file1, folder0 & "\wedyjska.txt")

            file1 = Application.StartupPath & "\" & "władztwo.txt"
            FileCopy(file1, folder0 & "\władztwo.txt")

            file1 = Application.StartupPath & "\" & "zegar.txt"
            FileCopy(file1, folder0 & "\zegar.txt")

            file1 = Application.StartupPath & "\" & "podbiegunowe.txt"
            FileCopy(file1, folder0 & "\podbiegunowe.txt")

            ' If Miasta.dat is open it is closed so it can be copied, and its handle number is
            ' kept for reopening; otherwise a free handle is taken, and CByte holds it because
            ' FreeFile returns numbers from 1 to 255.
            If miastaNum > 0 Then
                FileClose(miastaNum)
            Else
                miastaNum = CByte(FreeFile())
            End If
            FileCopy(Application.StartupPath & "\" & "Miasta.dat", folder0 & "\miasta.dat")
            ' The file is reopened in shared read/write mode with 35-byte records, matching the
            ' length check used in the restore below.
            FileOpen(miastaNum, Application.StartupPath & "" & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            MsgBox("Przekopiowano pliki programu AStrolog do folderu Kopia", MsgBoxStyle.Information, "Kopiowanie plków do folderu Kopia programu Astrolog")
            Me.Cursor = Cursors.Default

        End If

        ' The restore runs whether or not the backup above was made.
        Me.Cursor = Cursors.WaitCursor
        ' Each subfolder is restored only if the external copy has it; with overwrite True,
        ' same-named files are replaced while files present only in the program folder stay.
        If Directory.Exists(folder1) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Osoby"
            My.Computer.FileSystem.CopyDirectory(folder1, Application.StartupPath & "\osoby", True)
        End If
        If Directory.Exists(folder2) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Koment"
            My.Computer.FileSystem.CopyDirectory(folder2, Application.StartupPath & "\Koment", True)
        End If
        If Directory.Exists(folder3) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Osoby_Excel"
            My.Computer.FileSystem.CopyDirectory(folder3, Application.StartupPath & "\Osoby_Excel", True)
        End If
        If Directory.Exists(folder4) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Opisy"
            My.Computer.FileSystem.CopyDirectory(folder4, Application.StartupPath & "\Opisy", True)
        End If
        If Directory.Exists(folder5) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Opisy_Word"
            My.Computer.FileSystem.CopyDirectory(folder5, Application.StartupPath & "\Opisy_Word", True)
        End If
        If Directory.Exists(folder6) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Obrazy"
            My.Computer.FileSystem.CopyDirectory(folder6, Application.StartupPath & "\Obrazy", True)
        End If
        If Directory.Exists(folder7) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Obrazy_PDF"
            My.Computer.FileSystem.CopyDirectory(folder7, Application.StartupPath & "\Obrazy_PDF", True)
        End If
        If Directory.Exists(folder8) Then
            Me.Text = tytuł & "      " & "Kopiowanie pików archiwizacyjnych Astrologa do folderu Zakres"
            My.Computer.FileSystem.CopyDirectory(folder8, Application.StartupPath & "\Zakres", True)
        End If

        ' These six text files must exist in the external root; only podbiegunowe.txt and
        ' miasta.dat are checked first and skipped when absent.
        FileCopy(folder9 & "\domy.txt", Application.StartupPath & "\" & "domy.txt")
        FileCopy(folder9 & "\spisy.txt", Application.StartupPath & "\" & "spisy.txt")
        FileCopy(folder9 & "\ustaw.txt", Application.StartupPath & "\" & "ustaw.txt")
        FileCopy(folder9 & "\wedyjska.txt", Application.StartupPath & "\" & "wedyjska.txt")
        FileCopy(folder9 & "\władztwo.txt", Application.StartupPath & "\" & "władztwo.txt")
        FileCopy(folder9 & "\zegar.txt", Application.StartupPath & "\" & "zegar.txt")
        If File.Exists(folder9 & "\podbiegunowe.txt") Then
            FileCopy(folder9 & "\podbiegunowe.txt", Application.StartupPath & "\" & "podbiegunowe.txt")
        End If

        If File.Exists(folder9 & "\miasta.dat") Then
            ' The external Miasta.dat is taken only when its length divided by 35 equals its
            ' integer part and is above zero, e.g. 3500 bytes gives 100 records and passes while
            ' an empty file fails, so the current file stays in place.
            zet = FileLen(folder9 & "\miasta.dat") / 35
            If zet = Int(zet) And zet > 0 Then
                ' Same close-or-allocate step as in the backup block, so the copy never hits an
                ' open file and the reopened handle is always valid.
                If miastaNum > 0 Then
                    FileClose(miastaNum)
                Else
                    miastaNum = CByte(FreeFile())
                End If
                FileCopy(folder9 & "\miasta.dat", Application.StartupPath & "\" & "Miasta.dat")
                FileOpen(miastaNum, Application.StartupPath & "" & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            End If
        End If

        MsgBox("Przekopiowano pliki archiwizacyjne z folderu C:\Astrolog_Kopia_Danych", MsgBoxStyle.Information, "Kopiowanie archiwizacyjnych plików z folderu zewnętrznego")
        ' A new free handle is taken because the earlier one was closed and reset to 0 before the
        ' copies.
        BazaNum = CByte(FreeFile())
        ' The database reopened is the one whose name is in spistemat(0), which may now hold
        ' restored data.
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
        FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        ' The record count is the file length over the 270-byte record size, e.g. 27000 bytes
        ' gives 100; an empty file gives 0, which is raised to 1 so CurrentRecord always has a
        ' record to point at.
        LastRecord = CShort(FileLen(bazadat) / 270)
        If LastRecord = 0 Then LastRecord = 1
        CurrentRecord = 1

        Me.Cursor = Cursors.Default
        ' The progress text is dropped and the title goes back to the plain program name.
        Me.Text = "ASTROLOG 5.0 DEMO"
    End Sub

    ''' <summary>
    ''' Unlike mnuHorProfek, this path hides the menus and shows frmDane to collect data; Show is
    ''' not modal, so wpiszPodtytuł and Me.Show run at once, without waiting for that form to close.
    ''' </summary>
    Private Sub mnuProfekcje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProfekcje.Click
        horoskop = "profekcja"

        ctr = 1
        blokspis = True
        Me.Hide()
        Call frmMenuHide()
        frmDane.Show()
        Call wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' No data form is shown: the title is rewritten, wloz is set and frm1 is repainted, so the
    ''' chart is drawn from the data already loaded.
    ''' </summary>
    Private Sub mnuSolProfek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolProfek.Click
        ctr = 1
        blokspis = True
        horoskop = "profeksol"
        Call wpiszTytuł()
        wloz = True
        frm1.Refresh()
    End Sub

    ''' <summary>
    ''' Same redraw path as mnuSolProfek but with the profekcja mode, and ctr and blokspis are left
    ''' unchanged.
    ''' </summary>
    Private Sub mnuHorProfek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHorProfek.Click
        'rysunek horoskopu Profekcji rocznej
        horoskop = "profekcja"
        Call wpiszTytuł()
        wloz = True
        frm1.Refresh()
    End Sub

    ''' <summary>
    ''' Same sequence as mnuProfekcje, only with the antiscia mode string.
    ''' </summary>
    Private Sub mnuAntiscia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAntiscia.Click
        horoskop = "antiscia"
        ctr = 1
        blokspis = True
        Me.Hide()
        Call frmMenuHide()
        frmDane.Show()
        Call wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' The tip is set on menuForm only on the first move after MouseEnter sets the shared ToolTip
    ''' flag, and clearing the flag stops later moves from setting it again.
    ''' </summary>
    Private Sub imgPDF_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPDF.MouseMove
        If ToolTip = True Then
            Me.ToolTip1.SetToolTip(menuForm, "Zapis do pliku PDF")
        End If
        ToolTip = False
    End Sub

    Private Sub imgPDF_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPDF.MouseEnter
        ToolTip = True
    End Sub

    Private Sub imgPDF_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPDF.MouseLeave
        ' Clearing the tip on leave means it shows again only after the next enter and move.
        Me.ToolTip1.SetToolTip(menuForm, Nothing)
    End Sub

    Private Sub mnuDruk_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDruk.MouseEnter
        ToolTip = True
    End Sub

    Private Sub mnuDruk_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDruk.MouseLeave
        Me.ToolTip1.SetToolTip(menuForm, Nothing)
    End Sub

    ''' <summary>
    ''' Shares the ToolTip flag with imgPDF, so whichever control the mouse entered last decides
    ''' which text is set on menuForm.
    ''' </summary>
    Private Sub mnuDruk_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuDruk.MouseMove
        If ToolTip = True Then
            Me.ToolTip1.SetToolTip(menuForm, "Wybór drukarki")
        End If
        ToolTip = False
    End Sub

    Private Sub imgPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPDF.Click
        Dim nazwaakt As String 'nazwa drukarki ewentualnie pliku PDF
        Dim printer As String
        Dim nazwaVar As String
        Dim domyślnadrukarka As String
        Dim pisak As Color
        Dim tryb As Boolean
        Dim licz As Short
        ' pisak and tryb keep the ink colour and zoom state so both can be put back after
        ' printing, on every path through this method.
        pisak = atrament
        'nazwa pierwszej zainstalowanej standardowej drukarki maskująca zapis do pliku pdf
        'i podająca jej nazwę, która będzie drukarką docelową piewszej drukarki
        printer = frm1.PrintDocument1.PrinterSettings.PrinterName
        nazwaakt = frm1.PrintDocument1.PrinterSettings.PrinterName
        'znalezienie domyślnej drukarki ( drukarki, na którą wysyłane są wszystkie obrazy)
        domyślnadrukarka = DefaultPrintername()
        tryb = lupka
        ' Printing always uses black ink, whatever colour the screen uses.
        atrament = Color.Black
        pdf = False
        drukuj = False
        kopiaAkt = 0
        drukujPoziom = False
        'musi być *pdf - minimum to powinno być pdf ale inny wciąż możliwy *spdf pdfik itp.
        For licz = 1 To Len(printer) - 2
            wyraz = Mid(printer, licz, 3)
            If LCase(wyraz) = "pdf" Then
                'jeśli *pdf zaimstalony znaleziona nazwa to:
                nazwaakt = printer
                pdf = True
                Exit For
            End If
        Next licz
        'można sprawdzić czy nie ma innych programów pdf
        If pdf = False Then
            ' Only when the current printer has no "pdf" in its name are the installed printers
            ' scanned, and the first match is used even if the user declines to make it the
            ' default.
            For Each nazwaVar In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                For licz = 1 To Len(nazwaVar) - 2
                    wyraz = Mid(nazwaVar, licz, 3)
                    If LCase(wyraz) = "pdf" Then
                        'proponowane ustawienie domyślną zainstalowanej drukarki pdf
                        If nazwaVar <> domyślnadrukarka Then
                            If MsgBox("Znaleziono drukarkę PDF, czy chcesz ustawić ją jako domyslną aby zapisywać obrazy horoskopów w lepszym jakościowo formacie pdf ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Zmiana drukarki PDF na domyślną") = MsgBoxResult.Yes Then
                                SetDefaultPrinter(nazwaVar)
                            End If
                        End If
                        nazwaakt = nazwaVar
                        pdf = True
                        Exit For
                    End If
                Next licz
                ' Leaves the outer loop too once the inner one has found a match.
                If pdf = True Then Exit For
            Next
        End If
        ' forma decides the source: "Frm1" prints the drawn chart from frm1, and any other value
        ' prints frmDruk.
        If forma = "Frm1" Then 'obraz z ekranui modyfikacji wyłączającej sprawdzanie myszy
            drukuj = True
            If lupka = True Then
                ' The zoom is turned off and the scales are reset to 1 so the chart prints
                ' unscaled; lupka comes back from tryb at the end, but the scales stay at 1.
                lupka = False
                'powtórzone z losujctr w przypadku pozostania włączonym skalowania przy pomocy lupki ma bezsens
                'czyli lupa powinna być ustawiana ponowie klawiszem r, ale ewentualnie przetestować w przypadku oboywatelskim
                skalaX = 1
                skalaY = 1
                skalaF = 1
            End If
            If pdf = True Then
                'jeśli, jakimś trafem, raz udał się zapis do pliku, druga zapis do pliku przed wyjściem w menu
                'bez zmiany ścieżki w SaveFileDialog, może nie zapisać i pójdzie do printera
                If zapisPDF = True Then
                    'wydruki innego obrazu niż frm1 zmieniają ścieżkę w Dialogu
                    Call sciezkaPDF()
                Else
                    frm1.SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy_pdf\"
                End If
                With frm1.PrintDocument1
                    .PrinterSettings.PrinterName = nazwaakt
                    ' Landscape is used only when okresowe is "t" and grafik is True; every other
                    ' case prints portrait.
                    .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t" And grafik = True)
                    'drukarka domyślna wyłączena na sam koniec od określania czarno-białości drukowania
                    If pdf = True And zapisPDF = True Then
                        ' With zapisPDF set, output goes to the file in sciezynka; otherwise the
                        ' PrintDialog settings are taken, with the printer name and orientation set
                        ' again.
                        .PrinterSettings.PrintToFile = True 'drukuj do pliku
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        ' PrintToFile is switched off again at once so later prints through this
                        ' PrintDocument go to the printer.
                        .PrinterSettings.PrintToFile = False
                        MsgBox("Wykreślony obraz zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
                    Else
                        'czarno-biały wydruk
                        .PrintController = New System.Drawing.Printing.StandardPrintController()
                        ' StandardPrintController prints without a progress dialog; because the
                        ' whole PrinterSettings object is then replaced by a clone of the dialog's
                        ' settings, the printer name and orientation must be set again after it.
                        .PrinterSettings = CType(frm1.PrintDialog1.PrinterSettings.Clone(), System.Drawing.Printing.PrinterSettings)
                        .PrinterSettings.PrinterName = nazwaakt
                        .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t" And grafik = True)
                        .Print()
                    End If
                End With
            Else
                MsgBox("Nie znaleziono drukarki PDF", MsgBoxStyle.Exclamation, "Zapis do pliku PDF")
            End If
        Else
            If pdf = True Then
                If zapisPDF = True Then
                    ' For frmDruk the file name comes from formDruk under Obrazy_pdf, and
                    ' sciezkaPDF is not used.
                    sciezynka = Application.StartupPath & "/Obrazy_pdf/" & formDruk & ".pdf"
                Else
                    frmDruk.SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy_pdf\"
                End If
                With frmDruk.PrintDocument1
                    .PrinterSettings.PrinterName = nazwaakt
                    ' Form printouts are always portrait, whatever okresowe and grafik hold.
                    .PrinterSettings.DefaultPageSettings.Landscape = False
                    ' These print-state values are reset on every call, so a previous job's values
                    ' don't carry into this one.
                    nrStrony = 0
                    wierszPocz = 0
                    wydruk = False
                    'drukarka domyślna wyłączena na sam koniec od określania czarno-białości drukowania
                    If pdf = True And zapisPDF = True Then
                        .PrinterSettings.PrintToFile = True 'drukuj do pliku  
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        .PrinterSettings.PrintToFile = False
                        MsgBox("Obraz formularza zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
                    Else
                        'czarno-biały wydruk
                        .PrintController = New System.Drawing.Printing.StandardPrintController()
                        .PrinterSettings = CType(frmDruk.PrintDialog1.PrinterSettings.Clone(), System.Drawing.Printing.PrinterSettings)
                        .PrinterSettings.PrinterName = nazwaakt
                        .Print()
                    End If
                End With
            Else
                MsgBox("Nie znaleziono drukarki PDF", MsgBoxStyle.Exclamation, "Zapis do pliku PDF")
            End If
        End If
        ' These resets run on every path, including when no PDF printer was found.
        drukuj = False 'po wydruku na pdf drukowanie aktywne tylko przez menu
        pdf = False
        drukujPoziom = False
        lupka = tryb
        atrament = pisak

    End Sub

    ''' <summary>
    ''' The menu text itself holds the toggle state, so the toggle only works while the text matches
    ''' this exact string.
    ''' </summary>
    Private Sub mnuPokazGwiazdy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPokazGwiazdy.Click
        If mnuPokazGwiazdy.Text = "Pokaż gwiazdy w koniunkcji do planet" Then
            Deklar.mundowyraz = True
            mnuPokazGwiazdy.Text = "Ukryj gwiazdy"
        Else
            Deklar.mundowyraz = False
            mnuPokazGwiazdy.Text = "Pokaż gwiazdy w koniunkcji do planet"
        End If
        ' The widths are fixed before the redraw, and wloz with Refresh makes frm1 draw again with
        ' the new mundowyraz setting.
        frm1.Width = 790
        Me.Width = 810
        wloz = True
        frm1.Refresh()

    End Sub
End Class
