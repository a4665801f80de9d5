' Sets up and draws printed pages for the form. BeginPrint picks page orientation, plus an output
' file name when saving to PDF. PrintPage then resets shared text alignments and hands the
' Graphics to one drawing routine, chosen by the value of horoskop. The handlers share
' module-level state: horoskop, kopiaAkt, kopiaTab, orient, lw, forma, wierszPocz and nrStrony.
' PrintPage restores forma after each page and clears the paging counters once no more pages
' follow.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ' Obiekty formatujące tekst
    Dim strings2 As StringFormat
    Dim strings3 As StringFormat

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    Sub frmDruk_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Dim ustawienie As New PageSettings

        ' The PDF path applies a fresh PageSettings carrying the target file name and sets
        ' DocumentName. It repeats the orientation rules, then exits so the non-PDF block below
        ' does not run as well.
        If pdf = True And zapisPDF = True Then
            ustawienie.PrinterSettings.PrintFileName = sciezynka
            PrintDocument1.DefaultPageSettings = ustawienie
            If kopiaAkt > 0 Then
                ' kopiaTab(kopiaAkt, 1) holds orientation as text. Any value other than "True" or
                ' "False" falls back to orient; otherwise the string is converted to Boolean.
                If kopiaTab(kopiaAkt, 1) <> "True" And kopiaTab(kopiaAkt, 1) <> "False" Then
                    PrintDocument1.DefaultPageSettings.Landscape = orient
                Else
                    PrintDocument1.DefaultPageSettings.Landscape = kopiaTab(kopiaAkt, 1)
                End If
            Else
                ' Example: horoskop "kalendarzRok" gives Left(…, 9) = "kalendarz", so the page is
                ' landscape. "osoby" is landscape only when lw is "x".
                If Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Or horoskop = "arabskieTab" Or horoskop = "gwiazdySfer" Or (lw = "x" And horoskop = "osoby") Then
                    PrintDocument1.DefaultPageSettings.Landscape = True
                Else
                    PrintDocument1.DefaultPageSettings.Landscape = False
                End If
            End If
            PrintPreviewDialog1.Document = PrintDocument1
            PrintDocument1.DocumentName = sciezynka
            Exit Sub
        End If


        ' Without PDF output the existing DefaultPageSettings are kept and only Landscape is
        ' changed, using the same rules as the PDF path.
        If kopiaAkt > 0 Then
            If kopiaTab(kopiaAkt, 1) <> "True" And kopiaTab(kopiaAkt, 1) <> "False" Then
                PrintDocument1.DefaultPageSettings.Landscape = orient
            Else
                PrintDocument1.DefaultPageSettings.Landscape = kopiaTab(kopiaAkt, 1)
            End If
        Else
            If Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Or horoskop = "arabskieTab" Or horoskop = "gwiazdySfer" Or (lw = "x" And horoskop = "osoby") Then
                PrintDocument1.DefaultPageSettings.Landscape = True
            Else
                PrintDocument1.DefaultPageSettings.Landscape = False
            End If
        End If

        PrintPreviewDialog1.Document = PrintDocument1

    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        stronaWydruku(sender, e.Graphics)
        ' Alignments are reassigned on every page, so a routine that changed a format on an
        ' earlier page cannot affect the next one.
        strings.Alignment = StringAlignment.Center
        strings.LineAlignment = StringAlignment.Center
        ' Only "pusty" centres strings1 horizontally; every other value aligns it to the near
        ' edge.
        If horoskop = "pusty" Then strings1.Alignment = StringAlignment.Center Else strings1.Alignment = StringAlignment.Near
        strings1.LineAlignment = StringAlignment.Center
        strings2.Alignment = StringAlignment.Near
        strings2.LineAlignment = StringAlignment.Near
        strings3.Alignment = StringAlignment.Far
        strings3.LineAlignment = StringAlignment.Near
        strings4.Alignment = StringAlignment.Center
        strings4.LineAlignment = StringAlignment.Near
        strings5.Alignment = StringAlignment.Far
        strings5.LineAlignment = StringAlignment.Center
        ' forma is saved because the drawing routines may change it; it is restored at koniec.
        formaOld = forma
        ' The tests run in order and the first match wins. For example, with okresowe = "t",
        ' horoskop "retroPlanet" goes to aspektyKW, not retroPlanet.
        If horoskop = "fazy" Then fazy(e.Graphics) : GoTo koniec
        If horoskop = "zacma" Then zacma(e.Graphics) : GoTo koniec
        If okresowe = "t" And horoskop <> "aspektyGraficzne" And horoskop <> "domyGraficzne" Then aspektyKW(e.Graphics, e) : GoTo koniec
        If horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Then aspektyG(e.Graphics, e) : GoTo koniec
        If horoskop = "retroPlanet" Then retroPlanet(e.Graphics, e) : GoTo koniec
        If horoskop = "godzinaplanetarna" Then godzinaPlan(e.Graphics, e) : GoTo koniec
        If horoskop = "tattwydzienne" Then tattwyDzienne(e.Graphics, e) : GoTo koniec
        If horoskop = "dyrekMid" Or horoskop = "tranzMid" Or horoskop = "progrMid" Then tabeleMid(e.Graphics, e) : GoTo koniec
        If horoskop = "planetyTab" Then planetyTab(e.Graphics) : GoTo koniec
        ' Matches any horoskop starting with "Leon", and also "pusty" when bw is "jałowy".
        If Mid(horoskop, 1, 4) = "Leon" Or (horoskop = "pusty" And bw = "jałowy") Then leon(e.Graphics) : GoTo koniec
        If horoskop = "krysztalyPla" Or horoskop = "krysztalyDom" Or horoskop = "krysztalyIng" Then krysztaly(e.Graphics, e) : GoTo koniec
        If horoskop = "wieleplanet" Then wieleplanet(e.Graphics, e) : GoTo koniec
        If horoskop = "nakshatry" Then nakshatry(e.Graphics, e) : GoTo koniec
        If horoskop = "gwiazdy133" Then gwiazdy135(e.Graphics, e) : GoTo koniec

        If horoskop = "arabskieTab" Then arabskie(e.Graphics, e) : GoTo koniec
        If horoskop = "gwiazdyPrecesja" Then gwiazdyPrec(e.Graphics, e) : GoTo koniec
        If horoskop = "progrPryZod" Or horoskop = "progrPryRze" Or horoskop = "progrPryFie" Then progresjePrym(e.Graphics, e) : GoTo koniec

        ' Graficzne.
        If Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Then kalendarz(e.Graphics) : GoTo koniec
        If horoskop = "figuryTranzyt" Or horoskop = "figuryEfem" Then figury(e.Graphics, e) : GoTo koniec
        If horoskop = "gwiazdySfer" Then gwiazdySfer(e.Graphics, e) : GoTo koniec
        ' sfera is drawn here only when grafik is False; otherwise the lw check below decides.
        If horoskop = "sfera" And grafik = False Then sfera(e.Graphics) : GoTo koniec
        If horoskop = "firdaria" Then firdaria(e.Graphics, e) : GoTo koniec

        ' Last fallback. If no test matches, only what stronaWydruku drew appears on the page.
        If lw = "x" Then spisy(e.Graphics, e) : GoTo koniec
koniec:
        forma = formaOld
        ' The routines set HasMorePages. Once it is False, wierszPocz and nrStrony return to 0 so
        ' the next print job starts from the first row and page.
        If e.HasMorePages = False Then wierszPocz = 0 : nrStrony = 0

    End Sub

    Private Sub PrintPreviewControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


End Class
