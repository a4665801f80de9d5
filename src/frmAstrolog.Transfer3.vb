' Handles events of the main Astrolog window: the printer tooltip, the step label, map colour
' mode, a scaled orbit drawing with timer-driven planet pictures, the transfer of thematic lists
' from an older installation, and menu items that open other screens. Much of the behaviour
' depends on the shared horoskop string, which picks the step settings and is set by each launcher
' before its child form opens. The launchers also set the shared ctr, blokspis, lw and aw fields,
' then hide this form, show the child and show this form again. The transfer closes the open list
' files first and reopens the first list through otworzBazeNum on every exit path.
Imports System.IO

Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entering only raises the ToolTip flag; the text itself is set on the first mouse move
    ''' afterwards.
    ''' </summary>
    Private Sub imgDruk_MouseEnter(sender As System.Object, e As System.EventArgs) Handles imgDruk.MouseEnter
        ToolTip = True
    End Sub

    Private Sub imgDruk_MouseLeave(sender As System.Object, e As System.EventArgs) Handles imgDruk.MouseLeave
        ' The tooltip is attached to menuForm, not to imgDruk, so it is cleared on that same
        ' control.
        ToolTip1.SetToolTip(menuForm, Nothing)
    End Sub

    Private Sub imgDruk_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles imgDruk.MouseMove
        ' The first move after entering sets the text and clears the flag, so DefaultPrintername
        ' is queried once per entry rather than on every move.
        If ToolTip Then
            ToolTip1.SetToolTip(menuForm, "Drukarka domyślna" &
                                        vbCrLf & DefaultPrintername())
        End If
        ToolTip = False
    End Sub

    ''' <summary>
    ''' Each time the step item becomes visible, the step, unit and label stored for the chart
    ''' family named in horoskop are copied into the shared krok, jedn and jed. When horoskop
    ''' matches no branch, the previous values stay in place.
    ''' </summary>
    Private Sub mnuKrok_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKrok.VisibleChanged
        If horoskop = "dyrekPry" Or horoskop = "dyrekMid" Or horoskop = "harmondyrpry" Then
            krok = krokdyr
            jedn = jedndyr
            jed = jeddyr
        ElseIf horoskop = "dyrekSol" Or horoskop = "harmondyrsol" Then
            krok = kroksol
            jedn = jednsol
            jed = jedsol
        ElseIf Microsoft.VisualBasic.Left(horoskop, 5) = "progr" Or horoskop = "partnerProg" Then
            krok = krokpro
            jedn = jednpro
            jed = jedpro
        ElseIf horoskop = "sfera" Or horoskop = "horefemer" Or horoskop = "aspefedyn" Or horoskop = "efemedyn" Or
               horoskop = "astrokar" Or horoskop = "przestrzen" Then
            krok = kroksfe
            jedn = jednsfe
            jed = jedsfe
        ElseIf horoskop = "tranzyty" Or horoskop = "harmontra" Then
            krok = kroktra
            jedn = jedntra
            jed = jedtra
        End If
        ' The label joins krok and jed, so a krok of 5 reads "Krok: 5 " followed by the unit
        ' label.
        mnuKrok.Text = "Krok: " & krok.ToString & " " & jed
    End Sub

    Private Sub mnuMapKol_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMapKol.MouseEnter
        ' The coloured map can only be chosen when tlo is above zero.
        mnuKolorowana.Enabled = tlo > 0
        mnuKolorowana.Checked = mapkol
        ' With tlo at 0, the contour item shows as checked even if mapkol is still True, because
        ' the coloured option is disabled. mapkol itself is not changed here.
        mnuKonturowa.Checked = Not mapkol Or tlo = 0
    End Sub

    Private Sub mnuKolorowana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKolorowana.Click
        mapkol = True
        mnuKonturowa.Checked = False
        mnuKolorowana.Checked = True
        ' The map in frm1 is drawn again (kopiaFormy reloads it with mapkol); Mono repaints no MDI
        ' child when the main window is refreshed.
        frm1.Refresh()
    End Sub

    ''' <summary>
    ''' Mirror of mnuKolorowana_Click: clears mapkol, swaps the checks and redraws frm1.
    ''' </summary>
    Private Sub mnuKonturowa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKonturowa.Click
        mapkol = False
        mnuKolorowana.Checked = False
        mnuKonturowa.Checked = True
        frm1.Refresh()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' The scales relate the window to a base layout of 990 by 642. With Height 743 and Width
        ' 1010, both scales are 1 and the ellipses keep their base coordinates.
        skalaY = (Height - 101) / 642
        skalaX = (Width - 20) / 990
        If Panel1.Visible Then
            ' All nine ellipses share the base centre (495, 320), e.g. 367 + 256/2 and 240 +
            ' 160/2. Their half-axes, such as 48 by 30 for the 96 by 60 ellipse, are the orbit
            ' radii used in Timer2_Tick.
            e.Graphics.DrawEllipse(Pens.DarkGray, 367 * skalaX, 240 * skalaY, 256 * skalaX, 160 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 319 * skalaX, 210 * skalaY, 352 * skalaX, 220 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 447 * skalaX, 290 * skalaY, 96 * skalaX, 60 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 407 * skalaX, 265 * skalaY, 176 * skalaX, 110 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 231 * skalaX, 155 * skalaY, 528 * skalaX, 330 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 167 * skalaX, 115 * skalaY, 656 * skalaX, 410 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 111 * skalaX, 80 * skalaY, 768 * skalaX, 480 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 63 * skalaX, 50 * skalaY, 864 * skalaX, 540 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 15 * skalaX, 20 * skalaY, 960 * skalaX, 600 * skalaY)
        End If
    End Sub

    ''' <summary>
    ''' Each tick recomputes the scales exactly as Panel1_Paint does, so the pictures follow window
    ''' resizing.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        skalaY = (Height - 101) / 642
        skalaX = (Width - 20) / 990
        If animek Then
            ' skalaF sizes the pictures equally in both directions. It is skalaX when that is
            ' smaller than skalaY or exactly 1, and skalaY otherwise.
            If skalaX < skalaY Then
                skalaF = skalaX
            ElseIf skalaX = 1 Then
                skalaF = skalaX
            Else
                skalaF = skalaY
            End If
            ' deltar is the shared angle counter. Each planet's angle is its start angle plus its
            ' own rate times deltar, times q: Earth advances 1 per tick, Mercury 4.15 and Pluto
            ' 0.004.
            deltar += 1
            ' At skalaF 1, the 44-pixel Sun sits at the base position (475, 298).
            picSłońce.Left = 475 * skalaX + 22 * (skalaF - 1)
            picSłońce.Top = 298 * skalaY
            picSłońce.Width = 44 * skalaF
            picSłońce.Height = 44 * skalaF

            ' Left is the centre minus the horizontal half-axis times the cosine, and Top is the
            ' centre plus the vertical half-axis times the sine. For Mercury, 487 and 312 are the
            ' orbit centre (495, 320) less half of its 16-pixel picture.
            picMerkury.Left = 487 * skalaX - CInt((48 * skalaX) * Math.Cos((325 + 4.15 * deltar) * q)) + 8 * (skalaF - 1)
            picMerkury.Top = 312 * skalaY + CInt((30 * skalaY) * Math.Sin((325 + 4.15 * deltar) * q))
            picMerkury.Width = 16 * skalaF
            picMerkury.Height = 16 * skalaF

            picWenus.Left = 487 * skalaX - CInt((88 * skalaX) * Math.Cos((313 + 1.63 * deltar) * q)) + 8 * (skalaF - 1)
            picWenus.Top = 312 * skalaY + CInt((55 * skalaY) * Math.Sin((313 + 1.63 * deltar) * q))
            picWenus.Width = 16 * skalaF
            picWenus.Height = 16 * skalaF

            ' Earth's orbit, 128 by 80, matches the 256 by 160 ellipse, and its angle grows by
            ' exactly deltar.
            picZiemia.Left = 484 * skalaX - CInt((128 * skalaX) * Math.Cos((312 + deltar) * q)) + 10 * (skalaF - 1)
            picZiemia.Top = 310 * skalaY + CInt((80 * skalaY) * Math.Sin((312 + deltar) * q))
            picZiemia.Width = 20 * skalaF
            picZiemia.Height = 20 * skalaF

            picMars.Left = 487 * skalaX - CInt((176 * skalaX) * Math.Cos((235 + 0.53 * deltar) * q)) + 8 * (skalaF - 1)
            picMars.Top = 312 * skalaY + CInt((110 * skalaY) * Math.Sin((235 + 0.53 * deltar) * q))
            picMars.Width = 16 * skalaF
            picMars.Height = 16 * skalaF

            ' Jupiter's 30-pixel picture is offset by 15 from the centre, giving 480 and 305 on
            ' the 528 by 330 ellipse.
            picJowisz.Left = 480 * skalaX - CInt((264 * skalaX) * Math.Cos((77 + 0.084 * deltar) * q)) + 8 * (skalaF - 1)
            picJowisz.Top = 305 * skalaY + CInt((165 * skalaY) * Math.Sin((77 + 0.084 * deltar) * q))
            picJowisz.Width = 30 * skalaF
            picJowisz.Height = 30 * skalaF

            picSaturn.Left = 471 * skalaX - CInt((328 * skalaX) * Math.Cos((219 + 0.034 * deltar) * q)) + 15 * (skalaF - 1)
            picSaturn.Top = 296 * skalaY + CInt((205 * skalaY) * Math.Sin((219 + 0.034 * deltar) * q))
            picSaturn.Width = 48 * skalaF
            picSaturn.Height = 48 * skalaF

            picUran.Left = 483 * skalaX - CInt((384 * skalaX) * Math.Cos((110 + 0.012 * deltar) * q)) + 12 * (skalaF - 1)
            picUran.Top = 308 * skalaY + CInt((240 * skalaY) * Math.Sin((110 + 0.012 * deltar) * q))
            picUran.Width = 24 * skalaF
            picUran.Height = 24 * skalaF

            picNeptun.Left = 483 * skalaX - CInt((432 * skalaX) * Math.Cos((206 + 0.006 * deltar) * q)) + 12 * (skalaF - 1)
            picNeptun.Top = 308 * skalaY + CInt((270 * skalaY) * Math.Sin((206 + 0.006 * deltar) * q))
            picNeptun.Width = 24 * skalaF
            picNeptun.Height = 24 * skalaF

            picPluton.Left = 487 * skalaX - CInt((480 * skalaX) * Math.Cos((144 + 0.004 * deltar) * q)) + 8 * (skalaF - 1)
            picPluton.Top = 314 * skalaY + CInt((300 * skalaY) * Math.Sin((144 + 0.004 * deltar) * q))
            picPluton.Width = 16 * skalaF
            picPluton.Height = 16 * skalaF

            ' The orbit panel is made visible only while horoskop is "menu".
            If Not Panel1.Visible And horoskop = "menu" Then Panel1.Visible = True
            ' The sky background is loaded once, while lupka is set, no resize is in progress and
            ' no image is assigned yet.
            If Not zmianaRozmiaru And lupka And Panel1.BackgroundImage Is Nothing Then Panel1.BackgroundImage = My.Resources.niebo0
        End If
    End Sub

    ''' <summary>
    ''' Copies thematic list files and comment files from an older installation into the osoby and
    ''' Koment folders, optionally backing up the current ones first, then runs conversion and
    ''' checking.
    ''' </summary>
    Private Sub mnuTransfer3_Click(sender As Object, e As System.EventArgs) Handles mnuTransfer3.Click
        Dim ik As Integer
        Dim k As Integer
        Dim plik As Boolean
        Dim altbaza As Boolean = False
        Dim spisytemat As String
        Dim komentarze As String
        Dim stary_astro As String
        Dim plikitem() As String
        Dim j As String
        Dim i As String

        ' Open list files are closed before files in the osoby folder are copied or overwritten.
        ' From here on, every exit path calls otworzBazeNum to reopen the list.
        If BazaNum > 0 Then
            FileClose(BazaNum)
            BazaNum = 0
            If osobyWczyt = 1 Then osobyWczyt = 0
        End If
        If osobyNum > 0 Then
            FileClose(osobyNum)
            osobyNum = 0
        End If
        If osobyNum1 > 0 Then
            FileClose(osobyNum1)
            osobyNum1 = 0
        End If

        ' The backup runs only on a Yes answer; answering No goes straight to the transfer.
        If MsgBox("Uwaga! Przekopiowywane pliki ze starszej wersji mogą nadpisać pliki obecne" & vbCrLf & "Czy chcesz zachować obecne pliki w folderze Backup Astrologa?", vbQuestion + vbYesNo, "Kopiowanie spisów tematycznych") = vbYes Then

            If Not Directory.Exists(Application.StartupPath & "\Backup") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Backup")
            End If
            If Not Directory.Exists(Application.StartupPath & "\Backup\Osoby") Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Backup\Osoby")
            End If

            ik = 0
            ' Only non-empty files are backed up, and ik counts them. zet is a shared field reused
            ' as the file length.
            plikitem = Directory.GetFiles(Application.StartupPath & "\osoby\")
            For Each i In plikitem
                zet = FileLen(Application.StartupPath & "\osoby\" & Path.GetFileName(i))
                If zet > 0 Then
                    FileCopy(i, Application.StartupPath & "\Backup\Osoby\" & Path.GetFileName(i))
                    ik += 1
                End If
            Next
            MsgBox("Liczba przekopiowanych plków do folderu Backup:" & Str(ik), vbInformation + vbOKOnly, "Archiwizacja obecnych spisów tematycznych programu Astrolog")
            ' The whole Koment folder is copied into the backup, overwriting earlier backup files.
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Koment", Application.StartupPath & "\Backup\Koment", True)
        End If

        ' A fixed default path is used when it exists; otherwise the user picks the old OSOBY
        ' folder.
        If Directory.Exists("c:\Astrolog.win\Osoby") Then
            stary_astro = "c:\Astrolog.win\Osoby\"
            komentarze = "c:\Astrolog.win\Koment\"
        Else
            FolderBrowserDialog1.Description = "Wskaż folder OSOBY starszej wersji programu Astrolog"
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then
                otworzBazeNum()
                Exit Sub
            End If
            stary_astro = FolderBrowserDialog1.SelectedPath & "\"
            ' The comment folder is derived by dropping the last five characters of the selection
            ' and appending "Koment\", e.g. "D:\Old\Osoby" becomes "D:\Old\Koment\".
            komentarze = Microsoft.VisualBasic.Left(FolderBrowserDialog1.SelectedPath, Len(FolderBrowserDialog1.SelectedPath) - 5) & "Koment\"
        End If

        Cursor = Cursors.WaitCursor

        ik = 0
        plik = False
        plikitem = Directory.GetFiles(stary_astro)
        ' The folder name must end in OSOBY\, in any letter case, otherwise the transfer stops.
        ' The fixed default path always passes this test.
        If UCase(Microsoft.VisualBasic.Right(stary_astro, 6)) <> "OSOBY\" Then
            Cursor = Cursors.Default
            MsgBox("Błędnie wybrany folder OSOBY, wskaż folder powtórnie",
                    vbOKOnly + vbExclamation, "Transfer spisów tematycznych ze starszej wersji programu Astrolog")
            otworzBazeNum()
            Exit Sub
        End If
        ik = 0
        For Each i In Directory.GetFiles(stary_astro)
            plik = False
            zet = FileLen(stary_astro & Path.GetFileName(i))

            ' Files are classified by extension and by a size that is a whole multiple of a record
            ' length: 267 for .dat, 237 for older .dat, 178 for .txt. For example, a 534-byte .dat
            ' file holds 2 records of 267, while a 474-byte one holds 2 records of 237 and sets
            ' altbaza. Empty files are skipped, and a size divisible by both 267 and 237 counts as
            ' the first kind.
            If zet / 267 = Int(zet / 267) And zet > 0 And LCase(Path.GetExtension(i)) = ".dat" Then
                plik = True
            ElseIf zet / 237 = Int(zet / 237) And zet > 0 And LCase(Path.GetExtension(i)) = ".dat" Then
                altbaza = True
                plik = True
            ElseIf zet / 178 = Int(zet / 178) And zet > 0 And LCase(Path.GetExtension(i)) = ".txt" Then
                plik = True
            End If

            If plik Then
                FileCopy(i, Application.StartupPath & "\osoby\" & Path.GetFileName(i))
                ik += 1
            End If
        Next
        ' Comment files are copied only when the Koment folder beside the Osoby folder exists.
        If Directory.Exists(komentarze) Then
            ' Only .dat comment files are copied, and k counts them. k stays 0 when the Koment
            ' folder is missing.
            k = 0
            For Each j In Directory.GetFiles(komentarze)
                If LCase(Path.GetExtension(j)) = ".dat" Then
                    FileCopy(j, Application.StartupPath & "\Koment\" & Path.GetFileName(j))
                    k += 1
                End If
            Next
        End If
        MsgBox("Przekopiowane spisy tematyczne:" & Str(ik) &
                vbCrLf & "Przekopiowane pliki komentarzy:" & Str(k) &
                vbCrLf & "Uruchamiam opcję Sprawdzenie i korekta spisów",
               vbOKOnly + vbInformation, "Transfer spisów tematycznych ze starszej wersji programu Astrolog")
        Cursor = Cursors.Default
        ' altbaza only adds a warning message; conversion and checking run in every case.
        If altbaza Then
            MsgBox("Znaleziono pliki spisów tematycznych starszego formatu" & vbCrLf &
                    "Uruchamiam opcję Konwersja spisów tematycznych",
                    vbOKOnly + vbExclamation, "Konwersja spisów tematycznych ze starszej wersji programu Astrolog")
        End If

        ' Conversion runs before the check, both with the same sender and arguments as this click.
        mnuKonwersja_Click(sender, e)
        mnuSprawdzSpisy_Click(sender, e)

        otworzBazeNum()
    End Sub

    ''' <summary>
    ''' Opens the first thematic list, spistemat(0), for shared random access with 270-byte records
    ''' and stores its file number in BazaNum.
    ''' </summary>
    Private Sub otworzBazeNum()
        BazaNum = FreeFile()
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
        FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        ' The record count is the file length divided by 270, rounded to the nearest whole number,
        ' e.g. 2700 bytes gives 10. An empty file still gets LastRecord 1.
        LastRecord = CShort(FileLen(bazadat) / 270)
        If LastRecord = 0 Then LastRecord = 1
        CurrentRecord = 1
    End Sub

    ''' <summary>
    ''' Sets the table mode and shared fields, then opens frmMR, hiding this form while the child is
    ''' shown.
    ''' </summary>
    Private Sub mnuTabelaryczne_Click(sender As Object, e As System.EventArgs) Handles mnuTabelaryczne.Click
        wczytajMenu(0)
        horoskop = "planetyTab"
        tabele = 1
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "1"
        sc = "0"
        Hide()
        frmMenuHide()
        wpiszPodtytuł()
        frmMR.Show()
        Show()
    End Sub

    ''' <summary>
    ''' Prepares the ephemeris calendar with aw "16" and opens the city and date form.
    ''' </summary>
    Private Sub mnuKalendarzEfem_Click(sender As Object, e As System.EventArgs) Handles mnuKalendarzEfem.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "16"
        horoskop = "kalendarz"
        hide()
        frmMenuHide()
        wpiszPodtytuł()
        frmMiastaMR.Show()
        Show()
    End Sub

    ''' <summary>
    ''' Unlike the ephemeris calendar, this one leaves lw unchanged and opens frmDane.
    ''' </summary>
    Private Sub mnuKalendarzTranzyt_Click(sender As Object, e As System.EventArgs) Handles mnuKalendarzTranzyt.Click
        ctr = 0
        blokspis = True
        aw = "16"
        horoskop = "kalendarzTranzyt"
        hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Show()
    End Sub

    ''' <summary>
    ''' Planet and house aspect tables differ only in horoskop and aw, "4" here and "5" for houses.
    ''' </summary>
    Private Sub mnuTabAspPla_Click(sender As Object, e As System.EventArgs) Handles mnuTabAspPla.Click
        horoskop = "krysztalyPla"
        ctr = 0
        lw = "t"
        aw = "4"
        blokspis = True
        hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Show()
    End Sub

    Private Sub mnuTabAspDom_Click(sender As Object, e As System.EventArgs) Handles mnuTabAspDom.Click
        horoskop = "krysztalyDom"
        ctr = 0
        lw = "t"
        aw = "5"
        blokspis = True
        hide()
        frmMenuHide()
        frmDane.Show()
        wpiszPodtytuł()
        Show()
    End Sub

    ''' <summary>
    ''' Sets tabele but leaves ctr and blokspis as they are, unlike the table launchers above.
    ''' </summary>
    Private Sub mnuRocznyBio_Click(sender As Object, e As System.EventArgs) Handles mnuRocznyBio.Click
        horoskop = "biodynamika"
        tabele = 1
        hide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Show()
    End Sub

    Private Sub mnuKalendarzBio_Click(sender As Object, e As System.EventArgs) Handles mnuKalendarzBio.Click
        horoskop = "kalendarzBio"
        hide()
        frmMiastaMR.Show()
        wpiszPodtytuł()
        Show()
    End Sub

    ''' <summary>
    ''' odczytajSkale must run first because it fills sclX, sclY and the resolution fields used
    ''' below.
    ''' </summary>
    Private Sub mnuOdczytPixeli_Click(sender As Object, e As System.EventArgs) Handles mnuOdczytPixeli.Click
        odczytajSkale()
        Dim pixYSug As Integer
        Dim a1, a2 As String
        Dim pixXSug As Integer

        ' At 100 % scaling in both directions, only the actual resolution is reported.
        If sclX = 1 And sclY = 1 Then
            MsgBox("Rozdzielczość pionowa ekranu: " & TruepixY.ToString & " pixeli" & vbCrLf & "Rozdzielczość pozioma ekranu: " & TruepixX.ToString & " pixeli" & vbCrLf & "Skala " & (100 * sclX).ToString & " %",
                   vbInformation + vbOKOnly, "Aktualna rozdzielczość ekranu dla ustawionej skali tekstu")
        Else
            ' The suggested scale is the resolution divided by 10 (12.8 for width), rounded down
            ' to a multiple of 25. For example, 1440 gives 144, then 5 times 25 = 125, so "do 125
            ' %"; 2560 divided by 12.8 gives 200.
            pixYSug = TruepixY / 10
            pixYSug = Int(pixYSug / 25)
            pixYSug = 25 * pixYSug
            ' Suggestions of 100 or less are shown as plain "100 %".
            If pixYSug > 100 Then a1 = "do " & pixYSug.ToString & " %" Else a1 = "100 %"
            pixXSug = TruepixX / 12.8
            pixXSug = Int(pixXSug / 25)
            pixXSug = 25 * pixXSug
            If pixXSug > 100 Then a2 = "do " & pixXSug.ToString & " %" Else a2 = "100 %"
            MsgBox("Prawdziwa rozdzielczość pionowa ekranu: " & TruepixY.ToString & " pixeli" & vbCrLf & "Prawdziwa rozdzielczość pozioma ekranu: " & TruepixX.ToString & " pixeli" & vbCrLf & "Skala " & (100 * sclX).ToString & " %    " & CInt(96 * sclX).ToString & " DPI" & vbCrLf &
                   "Rozdzielczość pionowa odczytywana dla obecnej skali " & pixY.ToString & " pixeli" & vbCrLf & "Rozdzielczość pozioma odczytywana dla obecnej skali " & pixX.ToString & " pixeli" & vbCrLf &
                   "Sugerowana skala dla orientacji pionowej: " & a1 & vbCrLf &
                   "Sugerowana skala dla orientacji poziomej: " & a2,
                   vbInformation + vbOKOnly, "Aktualna rozdzielczość ekranu dla ustawionej skali i skala sugerowana")
        End If
    End Sub

    ''' <summary>
    ''' Opens the animation form and puts its spaced title into the window caption.
    ''' </summary>
    Private Sub mnuAnimacjaUkładuSłonecznego_Click(sender As Object, e As System.EventArgs) Handles mnuAnimacjaUkładuSłonecznego.Click
        Hide()
        FrmMenuHide()
        frmAnimacja.Show()
        tytuł = "A N I M A C J A    U K Ł A D U    S Ł O N E C Z N E G O"
        Text = "ASTROLOG 5.0 DEMO      " & tytuł
        Show()
    End Sub

    ''' <summary>
    ''' The three zodiac items act as one exclusive choice, with bioZod codes 1 stały, 2 zmienny and
    ''' 3 konstelacyjny.
    ''' </summary>
    Private Sub mnuZodiakStały_Click(sender As Object, e As System.EventArgs) Handles mnuZodiakStały.Click
        mnuZodiakZmienny.Checked = False
        mnuZodiakKonstelacyjny.Checked = False
        mnuZodiakStały.Checked = True
        zodtyp = "stały"
        bioZod = 1
    End Sub

    Private Sub mnuZodiakKonstelacyjny_Click(sender As Object, e As System.EventArgs) Handles mnuZodiakKonstelacyjny.Click
        mnuZodiakStały.Checked = False
        mnuZodiakZmienny.Checked = False
        mnuZodiakKonstelacyjny.Checked = True
        zodtyp = "konstelacyjny"
        bioZod = 3
    End Sub

    Private Sub mnuZodiakZmienny_Click(sender As Object, e As System.EventArgs) Handles mnuZodiakZmienny.Click
        mnuZodiakStały.Checked = False
        mnuZodiakKonstelacyjny.Checked = False
        mnuZodiakZmienny.Checked = True
        zodtyp = "zmienny"
        bioZod = 2
    End Sub

    ''' <summary>
    ''' The checks are re-synced from bioZod when the menu is entered; any code other than 1 or 2
    ''' checks the constellational zodiac.
    ''' </summary>
    Private Sub mnuBiodynamika_MouseEnter(sender As Object, e As System.EventArgs) Handles mnuBiodynamika.MouseEnter
        If bioZod = 1 Then
            mnuZodiakZmienny.Checked = False
            mnuZodiakKonstelacyjny.Checked = False
            mnuZodiakStały.Checked = True
        ElseIf bioZod = 2 Then
            mnuZodiakKonstelacyjny.Checked = False
            mnuZodiakStały.Checked = False
            mnuZodiakZmienny.Checked = True
        Else
            mnuZodiakStały.Checked = False
            mnuZodiakZmienny.Checked = False
            mnuZodiakKonstelacyjny.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other table launchers, this one clears blokspis, copies sysd into sd and sets
    ''' nieradix before opening the search form.
    ''' </summary>
    Private Sub mnuTabelaIngresów_Click(sender As Object, e As System.EventArgs) Handles mnuTabelaIngresów.Click
        ctr = 0
        blokspis = False
        lw = "f"
        aw = "5"
        sd = sysd
        nieradix = "Ingres planetarny"
        horoskop = "krysztalyIng"
        hide()
        frmMenuHide()
        frmSzukanie.Show()
        wpiszPodtytuł()
        Show()
    End Sub

    Private Sub imgLupa_Click(sender As System.Object, e As System.EventArgs) Handles imgLupa.Click
        frmLupa.Show()
    End Sub

    ''' <summary>
    ''' Shares the ToolTip flag with the imgDruk handlers, so entering the magnifier also arms the
    ''' printer tooltip text for the next imgDruk move.
    ''' </summary>
    Private Sub imgLupa_MouseEnter(sender As System.Object, e As System.EventArgs) Handles imgLupa.MouseEnter
        ToolTip = True
    End Sub
End Class
