' Menu, toolbar, timer and print handlers for the magnified chart window. Paint calls rysuj while
' lupa is set, and the print, PDF and image commands send the same drawing through PrintDocument1
' or through a capture of the window. Each print path sets shared flags such as drukuj and pdf
' before calling Print and resets them afterwards, and most also save and restore atrament. A
' printer counts as a PDF printer when its name contains "pdf" in any letter case. When zapisPDF
' is on, sciezkaPDF runs first and the output goes to the file named by sciezynka. The line
' options set linasp and odkryjlinie, the aspect table can be shown only after lines are drawn,
' and the timer either tracks the clock or steps the chart's minute before repainting.
Imports System.Drawing.Printing
Imports System.Windows

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' odkryjlinie is "linie" after mnuLinieNie and empty after the other two line options; the
    ''' handlers here only write it.
    ''' </summary>
    Dim sciezka As String, odkryjlinie As String
    ' The entry of a set (Zestaw 6) whose chart was last handed on to grafzestaw.
    Dim kopiaZestawu As Byte

    Friend WithEvents imgDruk As ToolStripButton
    Friend WithEvents mnuDruk As ToolStripMenuItem
    Friend WithEvents mnuCzas As ToolStripMenuItem
    ''' <summary>
    ''' All three print paths share PrintDocument1, and each one assigns its PrinterSettings again
    ''' before calling Print.
    ''' </summary>
    Public WithEvents PrintDocument1 As Printing.PrintDocument
    Public WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Public WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents mnuTabelkaTak As ToolStripMenuItem
    Friend WithEvents mnuTabelkaNie As ToolStripMenuItem
    Friend WithEvents mnuLinieNie As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents mnuWybrane As ToolStripMenuItem
    Friend WithEvents colLp As DataGridViewTextBoxColumn

    Private Sub frmLupa_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If lupa = True Then

            ' When lupa is False, as it is after mnuZamknij, the paint draws nothing.
            rysuj(e.Graphics)
            ' A chart of a set, once drawn on the screen, hands on to grafzestaw (as graf does for
            ' its charts), once an entry: grafzestaw keeps its picture and runs steruj.
            If odkryj = "zestaw" And kopiaZestawu <> lupKopia Then kopiaZestawu = lupKopia : BeginInvoke(New Action(AddressOf grafzestaw))

        End If
    End Sub

    Private Sub imgDruk_Click(sender As Object, e As EventArgs) Handles imgDruk.Click


        ' This button prints to the system default printer, not to the printer picked in
        ' PrintDialog1.
        Dim drukarka As String = frmAstrolog.DefaultPrintername(), bieg As Int16, kolorp As System.Drawing.Color
        pdf = False
        drukuj = False
        bieg = 0
        kolorp = atrament
        ' Looks for "pdf" in every 3-character window of the name, e.g. "Office PDF Writer"
        ' matches at position 8. A name shorter than 3 characters never runs the loop and stays
        ' non-PDF.
        For bieg = 1 To Len(drukarka) - 2
            wyraz = Mid(drukarka, bieg, 3)
            If LCase(wyraz) = "pdf" Then
                pdf = True
                Exit For
            End If

        Next
        If pdf And zapisPDF Then
            sciezkaPDF()
        End If
        drukuj = True

        With PrintDocument1
            ' This assigns the dialog's own settings object, so the PrintToFile flag set below is
            ' cleared after Print to avoid leaving it on for the dialog.
            .PrinterSettings = PrintDialog1.PrinterSettings
            .PrinterSettings.PrinterName = drukarka
            .PrinterSettings.DefaultPageSettings.Landscape = True
            If pdf And zapisPDF Then
                .PrinterSettings.PrintToFile = True
                .PrinterSettings.PrintFileName = sciezynka
                .Print()
                .PrinterSettings.PrintToFile = False
                MsgBox("Obraz powiększonego horoskopu zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis powiększonego horoskopu do pliku PDF")
            Else
                ' StandardPrintController prints without the status dialog that the default
                ' controller shows.
                .PrintController = New Printing.StandardPrintController()
                .Print()
            End If
        End With
        drukuj = False
        pdf = False
        ' atrament is restored from the copy taken on entry, so colour changes made while printing
        ' do not reach the screen.
        atrament = kolorp

    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Each job starts from fresh default page settings in landscape, which also replaces the
        ' margins set by the previous PrintPage.
        Dim ps As New PageSettings

        With PrintDocument1
            .DefaultPageSettings = ps
            .DefaultPageSettings.Landscape = True
            If pdf And zapisPDF Then
                .DocumentName = sciezka
            End If

        End With
        ' Binding the preview dialog to this document lets a preview show the same page.
        PrintPreviewDialog1.Document = PrintDocument1

    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        stronaWydruku(sender, e.Graphics)
        ' tlo is switched only for the time of this one page. Mono output uses background 0 and
        ' colour 0, otherwise background 1 is used, and the old value comes back after rysuj.
        tlo_old = tlo
        If wydruk_mono = True Then
            tlo = 0
            kolor = 0
        Else
            tlo = 1
        End If

        Dim ps As New PageSettings
        With ps
            ' PageSettings margins are in hundredths of an inch, so these are 0.74 in and 0.96 in.
            .Margins.Left = 74
            .Margins.Top = 96
            .Landscape = True

        End With
        PrintDocument1.DefaultPageSettings = ps

        rysuj(e.Graphics)
        ' The chart always prints as a single page.
        e.HasMorePages = False
        tlo = tlo_old
        ' In VB, True is -1, so -(tlo > 0) gives kolor 1 when the restored tlo is positive and 0
        ' otherwise; for example, tlo_old = 1 gives kolor = 1.
        If wydruk_mono = True Then kolor = -(tlo > 0)
    End Sub

    Private Sub mnuDruk_Click(sender As Object, e As EventArgs) Handles mnuDruk.Click
        ' Printing happens only on OK. Cancel leaves every flag unchanged.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            drukuj = True
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True

            ' Unlike imgDruk, the PDF test here uses the printer chosen in the dialog.
            Dim drukarka As String = PrintDocument1.PrinterSettings.PrinterName, bieg As Int16

            bieg = 0
            pdf = False
            For bieg = 1 To Len(drukarka) - 2
                wyraz = Mid(drukarka, bieg, 3)
                If LCase(wyraz) = "pdf" Then
                    pdf = True
                    Exit For
                End If
            Next
            If pdf And zapisPDF Then
                sciezkaPDF()
            End If
            With PrintDocument1
                .PrintController = New Printing.StandardPrintController()
                If pdf And zapisPDF Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    .PrinterSettings.PrintToFile = False
                    MsgBox("Obraz horoskopu zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF ")
                Else
                    .Print()
                End If
            End With
            drukuj = False
        End If
    End Sub

    Private Sub frmLupa_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The print and aspect menus are enabled only while the window is narrower than pixX.
        imgDruk.Enabled = Me.Width < pixX
        mnuDruk.Enabled = Me.Width < pixX
        mnuAspekty.Enabled = Me.Width < pixX
        dgvTabela.Visible = False

        ' The table is hidden first and shown again only when it is switched on and mnuLinieNie is
        ' enabled, which mnuTabelkaTak and mnuTabelkaNie keep in step with it.
        If tabelkaAsp = True And mnuLinieNie.Enabled = True Then
            dgvTabela.Visible = True
            If Me.WindowState = FormWindowState.Maximized Then
                ' The bottom gap scales with the window height: a height of 866 leaves 45 px, and
                ' 1080 leaves CInt(56.1) = 56 px.
                dgvTabela.Top = Me.Height - dgvTabela.Height - CInt(45 * (Me.Height / 866))
            Else
                dgvTabela.Top = 193
            End If
        End If
        Me.Refresh()
    End Sub

    Private Sub mnuZamknij_Click(sender As Object, e As EventArgs)
        ' lupa is cleared before Close so any paint that happens while the window closes skips
        ' rysuj. o1 then gets back the value saved in o1Old.
        lupa = False
        o1 = o1Old
        Me.Close()
        frmAstrolog.Opacity = 1
        frmAstrolog.menuForm.Enabled = True
    End Sub

    Private Sub dgvTabela_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTabela.CellContentClick
        ' The Lp value is 1-based and must match the row position, because row ij - 1 is
        ' recoloured and tabas(ij) is read for it.
        ij = dgvTabela.CurrentRow.Cells("colLp").Value

        ' Colours cycle on each click. Yellow rows never change, white rows turn green when tabas
        ' is 2, 3 or 5 and red otherwise, and any other colour returns to white.
        If dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.FromArgb(255, 255, 128) Then

        ElseIf dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.White Then
            If tabas(ij) = 2 Or tabas(ij) = 3 Or tabas(ij) = 5 Then 'sprzyja, umiarkowany
                dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.FromArgb(128, 255, 128)
                dgvTabela.Rows(ij - 1).Cells(1).Style.BackColor = Color.FromArgb(128, 255, 128)
                dgvTabela.Rows(ij - 1).Cells(2).Style.BackColor = Color.FromArgb(128, 255, 128)
                dgvTabela.Rows(ij - 1).Cells(3).Style.BackColor = Color.FromArgb(128, 255, 128)
                dgvTabela.Rows(ij - 1).Cells(4).Style.BackColor = Color.FromArgb(128, 255, 128)
                dgvTabela.Rows(ij - 1).Cells(5).Style.BackColor = Color.FromArgb(128, 255, 128)
            Else
                dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.FromArgb(255, 128, 128)
                dgvTabela.Rows(ij - 1).Cells(1).Style.BackColor = Color.FromArgb(255, 128, 128)
                dgvTabela.Rows(ij - 1).Cells(2).Style.BackColor = Color.FromArgb(255, 128, 128)
                dgvTabela.Rows(ij - 1).Cells(3).Style.BackColor = Color.FromArgb(255, 128, 128)
                dgvTabela.Rows(ij - 1).Cells(4).Style.BackColor = Color.FromArgb(255, 128, 128)
                dgvTabela.Rows(ij - 1).Cells(5).Style.BackColor = Color.FromArgb(255, 128, 128)
            End If
        Else
            dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(1).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(2).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(3).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(4).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(5).Style.BackColor = Color.White
        End If

    End Sub

    Private Sub mnuTabelkaTak_Click(sender As Object, e As EventArgs) Handles mnuTabelkaTak.Click

        ' The table needs drawn aspect lines (linasp = 1) and is filled by tabelka each time it is
        ' switched on.
        If linasp = 1 Then
            dgvTabela.Visible = True
            tabelkaAsp = True
            tabelka()
            ' mnuLinieNie is enabled only while the table is visible, because the selected-lines
            ' option picks lines by clicking their number in the table.
            mnuLinieNie.Enabled = True
            mnuTabelkaTak.Enabled = False
            mnuTabelkaNie.Enabled = True
        Else
            MsgBox("Aby wyświetlić tabelę aspektów, najpierw musisz wykreslić linie aspektów", vbExclamation, "Włączanie tabeli aspektów")
        End If

    End Sub

    Private Sub mnuTabelkaNie_Click(sender As Object, e As EventArgs) Handles mnuTabelkaNie.Click

        dgvTabela.Visible = False
        mnuLinieNie.Enabled = False
        mnuTabelkaNie.Enabled = False
        mnuTabelkaTak.Enabled = True
        tabelkaAsp = False
    End Sub

    Private Sub mnuLinieTak_Click(sender As Object, e As EventArgs) Handles mnuLinieTak.Click
        ' Both Refresh calls in these line options repaint at once, so the new linasp and
        ' odkryjlinie take effect immediately.
        linasp = 1
        odkryjlinie = ""
        Me.Refresh()
    End Sub

    Private Sub mnuLinieNie_Click(sender As Object, e As EventArgs) Handles mnuLinieNie.Click
        ' Lines stay on. Only odkryjlinie distinguishes this option from mnuLinieTak.
        linasp = 1
        odkryjlinie = "linie"
        Refresh()
    End Sub

    Private Sub mnuLinieBrak_Click(sender As Object, e As EventArgs) Handles mnuLinieBrak.Click
        ' With linasp at 0, mnuTabelkaTak refuses to show the table.
        linasp = 0
        odkryjlinie = ""
        Refresh()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' In clock mode (rektzeg False), a tick acts when the minute differs from f. Otherwise it
        ' compares minutes counted from the month's start, each side shifted by its hour offset.
        ' For example, day 5 10:30 with sczeg 1 gives 7200+600+30-60 = 7770, which equals d=5,
        ' g=9, f=30, sc 0, so only the label updates.
        If (Minute(Now) <> f And rektzeg = False) Or (rektzeg = True _
            And Not (1440 * Now.Day + 60 * Now.Hour + Now.Minute - 60 * Val(sczeg) = 1440 * d + 60 * g + f - 60 * Val(sc))) Then
            If rektzeg = False Then
                ' ng is read as two-character pieces, with piece n starting at position 2n+1; for
                ' example, hour 7 uses characters 15 and 16.
                mnuCzas.Text = "Czas : " & Mid(ng, 2 * Hour(Now) + 1, 2) & ":" & Mid(ng, 2 * Minute(Now) + 1, 2) & ":" & Mid(ng, 2 * Second(Now) + 1, 2)
                ' The chart time fields are reloaded from the current time, so the next tick
                ' compares against this minute.
                f = DateAndTime.Now.Minute
                g = DateAndTime.Now.Hour
                d = DateAndTime.Now.Day
                m = DateAndTime.Now.Month
                y = DateAndTime.Now.Year

            Else
                If (rektzeg = True) And horoskop = "zegar" Then
                    ' In stepped mode the minute advances by one, and this happens only for the
                    ' "zegar" chart; badf and badg are then called after the step.
                    f = f + 1
                    badf()
                    badg()
                End If

            End If
            Me.Refresh()
        Else
            mnuCzas.Text = "Czas : " & Mid(ng, 2 * Hour(Now) + 1, 2) & ":" & Mid(ng, 2 * Minute(Now) + 1, 2) & ":" & Mid(ng, 2 * Second(Now) + 1, 2)
        End If
    End Sub

    Private Sub mnuLinieNie_MouseLeave(sender As Object, e As EventArgs) Handles mnuLinieNie.MouseLeave
        ' Leaving either menu item clears the tooltip and the flag.
        ToolTip1.SetToolTip(menuForm, Nothing)
        ToolTip = False
    End Sub

    Private Sub mnuLinie_MouseEnter(sender As Object, e As EventArgs) Handles mnuLinie.MouseEnter
        ' The hint is armed only when the selected-lines option is available.
        ToolTip = mnuLinieNie.Enabled
    End Sub

    Private Sub mnuLinie_MouseLeave(sender As Object, e As EventArgs) Handles mnuLinie.MouseLeave
        ToolTip1.SetToolTip(menuForm, Nothing)
        ToolTip = False
    End Sub

    Private Sub mnuLinie_MouseMove(sender As Object, e As MouseEventArgs) Handles mnuLinie.MouseMove
        If ToolTip = True Then
            ToolTip1.SetToolTip(menuForm, "W opcji Wykreślania linii wybranych, linię aspektu wybierzesz klikając w jej numer w tabeli")
        End If
        ' The flag is cleared after the first move, so SetToolTip runs once per entry, not on
        ' every mouse move.
        ToolTip = False
    End Sub


    Private Sub imgPDF_Click(sender As Object, e As EventArgs) Handles imgPDF.Click

        Dim drukarka As String = PrintDocument1.PrinterSettings.PrinterName, bieg As Int16
        Dim plik As String = PrintDocument1.PrinterSettings.PrinterName
        Dim defaultprinter As String = frmAstrolog.DefaultPrintername(), lupkawlonace As Boolean = lupka, kolorp As System.Drawing.Color
        bieg = 0
        pdf = False
        kolorp = atrament
        atrament = Color.Black
        drukuj = False

        ' The printer already on PrintDocument1 is preferred. Failing that, the first installed
        ' printer whose name contains "pdf" is used.
        For bieg = 1 To Len(plik) - 2
            wyraz = Mid(plik, bieg, 3)
            If LCase(wyraz) = "pdf" Then
                pdf = True
                drukarka = plik
                Exit For
            End If
        Next
        If Not pdf Then

            For Each drukarki As String In PrinterSettings.InstalledPrinters
                For bieg = 1 To Len(drukarki) - 2
                    wyraz = Mid(drukarki, bieg, 3)
                    If LCase(wyraz) = "pdf" Then
                        If drukarki <> defaultprinter Then
                            ' A PDF printer that is not the default is offered as the new default.
                            ' The answer does not change whether it is used for this job.
                            If MsgBox("Znaleziono drukarkę PDF, czy chcesz ustawić ją jako domyslną aby zapisywać obrazy horoskopów w lepszym jakościowo formacie pdf ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Zmiana drukarki PDF na domyślną") = MsgBoxResult.Yes Then SetDefaultPrinter(drukarki)
                        End If
                        drukarka = drukarki
                        pdf = True
                        Exit For
                    End If
                Next

                ' The inner Exit For leaves only the name scan, so this check is needed to stop at
                ' the first match.
                If pdf Then Exit For
            Next

        End If
        If pdf Then

            If zapisPDF Then sciezkaPDF()
            drukuj = True
            With PrintDocument1
                ' The dialog's settings are cloned, so PrintToFile and the printer name set here
                ' stay off PrintDialog1. The other print paths assign fresh settings before
                ' printing.
                .PrinterSettings = CType(PrintDialog1.PrinterSettings.Clone(), PrinterSettings)
                .PrinterSettings.PrinterName = drukarka
                ' With zapisPDF off, a PDF printer is still used, but through its own normal
                ' printing.
                If pdf And zapisPDF Then
                    'Print document1 to file
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.DefaultPageSettings.Landscape = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    MsgBox("Obraz powiększonego horoskopu zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis powiększonego horoskopu do pliku PDF")
                Else
                    .PrintController = New Printing.StandardPrintController()
                    .Print()
                End If
            End With

        Else
            MsgBox("Nie znaleziono drukarki PDF", vbExclamation, "Zapis do pliku PDF")
        End If
        ' These flags are reset whether or not a printer was found. atrament, forced to black for
        ' the output, and lupka are restored from their entry values.
        drukuj = False
        pdf = False
        lupka = lupkawlonace
        atrament = kolorp
    End Sub

    Private Sub mnuObraz_Click(sender As Object, e As EventArgs) Handles mnuObraz.Click

        Dim plik As String, drukarka As String, lupkawlonace As Boolean = lupka, kolorp As System.Drawing.Color
        kolorp = atrament
        Dim defaultprinter As String = frmAstrolog.DefaultPrintername()

        drukarka = frm1.PrintDocument1.PrinterSettings.PrinterName
        plik = frm1.PrintDocument1.PrinterSettings.PrinterName

        atrament = Color.Black
        drukuj = False
        pdf = False
        drukujPoziom = False
        If zapisPDF = True Then
            sciezkaPDF()
            ' The PDF path is reused without its last four characters, e.g. a name ending in
            ' ".pdf", and the dialog adds the chosen image extension.
            nazwaPliku = Mid(sciezynka, 1, Len(sciezynka) - 4)
        Else
            nazwaPliku = Application.StartupPath & "\Obrazy\Obraz"
        End If
        frm1.SaveFileDialog1.Filter = "mapa bitowa (*.png)|*.png|(*.bmp)|*.bmp"
        frm1.SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy\"
        frm1.SaveFileDialog1.FileName = nazwaPliku
        ' The window is copied before the dialog opens over it (as frmAstrolog's Obraz does).
        Dim image As Bitmap = frmAstrolog.GetDecoratedFormImage()
        If frm1.SaveFileDialog1.ShowDialog = DialogResult.OK Then
            ' The format follows the last three characters, compared case-sensitively, so any name
            ' not ending in lower-case "png" is saved as BMP.
            If Strings.Right(frm1.SaveFileDialog1.FileName, 3) = "png" Then
                image.Save(frm1.SaveFileDialog1.FileName, Imaging.ImageFormat.Png)
            Else
                image.Save(frm1.SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
            End If
        End If
        image.Dispose()
        drukuj = False
        drukujPoziom = False
        pdf = False
        atrament = kolorp
        lupka = lupkawlonace

    End Sub
    Sub New()


        InitializeComponent()


    End Sub

    Private Sub mnuWybrane_Click(sender As Object, e As EventArgs) Handles mnuWybrane.Click
        bitmapa = frmAstrolog.GetDecoratedFormImage()
        frmZestawienie.Show()
        ' lupKopia numbers the copies 1 to 6. Each copy shows a 397×270 scaled thumbnail in Pic1
        ' to Pic6, and the full capture is kept in bitmapa1 to bitmapa6.
        lupKopia = lupKopia + 1
        frmZestawienie.Text = "ASTROLOG 5.0 DEMO      ZESTAWIENIE WYBRANYCH HOROSKOPÓW"

        frmZestawienie.WindowState = FormWindowState.Normal
        ' bitmapa is captured again on each click, so each bitmapaN keeps its own capture.
        If lupKopia = 1 Then
            frmZestawienie.Pic1.Image = New Bitmap(bitmapa, 397, 270)
            bitmapa1 = bitmapa
        ElseIf lupKopia = 2 Then
            frmZestawienie.Pic2.Image = New Bitmap(bitmapa, 397, 270)
            bitmapa2 = bitmapa
        ElseIf lupKopia = 3 Then
            frmZestawienie.Pic3.Image = New Bitmap(bitmapa, 397, 270)
            bitmapa3 = bitmapa
        ElseIf lupKopia = 4 Then
            frmZestawienie.Pic4.Image = New Bitmap(bitmapa, 397, 270)
            bitmapa4 = bitmapa
        ElseIf lupKopia = 5 Then
            frmZestawienie.Pic5.Image = New Bitmap(bitmapa, 397, 270)
            bitmapa5 = bitmapa
        ElseIf lupKopia = 6 Then
            frmZestawienie.Pic6.Image = New Bitmap(bitmapa, 397, 270)
            bitmapa6 = bitmapa
        End If
        ' Disabling the menu at the sixth copy prevents a seventh, since no slot exists above 6.
        ' Earlier copies leave the summary form minimized after the message.
        If lupKopia = 6 Then
            mnuWybrane.Enabled = False
            MsgBox("Do zestawienie horoskow dodano ostatnia kopię lupki" & vbCrLf & "Zapisz formularz do pliku PDF lub wydrukuj" & lupKopia.ToString, vbInformation + vbOKOnly, "Zestawienie wybranych 6 horoskopów")
        Else
            MsgBox("Do zestawienie horoskow dodano kopię lupki " & lupKopia.ToString, vbInformation + vbOKOnly, "Zestawienie wybranych 6 horoskopów")
            frmZestawienie.WindowState = FormWindowState.Minimized
        End If
        ' Changing lupKopia also lets frmLupa_Paint call grafzestaw again when odkryj is "zestaw".
        zestring = "G"
    End Sub

End Class
