' Prints three tables to a print page, reading the data from grids and labels on other forms:
' planetary hours, primary progressions and spherical planet coordinates. The class fields hold
' the layout shared by all three: a left edge, a top edge, column widths or positions, a row
' height, plus the paging state. godzinaPlan and progresjePrym split long tables over pages. They
' must be called once per PrintPage event, with wierszPocz and nrStrony kept between calls. sfera
' always fits on one page, and wypelnij fills table cells for the planetary-hours table.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared layout state. x0/y0 are the table origin, y1..y5 hold column widths (not vertical
    ''' positions), x() holds column left edges and ramka is the row height. wierszPocz is the first
    ''' row index of the current page, nrStrony counts numbered pages, and wydruk is True when the
    ''' page just drawn ended on a break.
    ''' </summary>
    Dim nrStrony As Int32, wierszPocz As Int16, wydruk As Boolean, kolorek() As Brush,
     x0, y0, y1, y2, y3, y4, y5, x1, x2, x3, x4 As Int32, x() As Int32,
    szerokosc As Single, strings, strings1, strings5 As StringFormat, kolor As Brush, barwa As Color,
    fon7, fon8, fon9, fon10, fon11, fon12, fon48, fon40, fon41 As Font, ramka As Int32

    ''' <summary>
    ''' Draws one page of the planetary-hours grid: a date column plus 12 hour columns, with rows
    ''' wierszPocz..lp taken from frmGodzPlanet.dgvTabela. It sets HasMorePages so the print loop
    ''' calls it again for the next page.
    ''' </summary>
    Public Sub godzinaPlan(graph As Graphics, epri As Printing.PrintPageEventArgs)
        ' Column edges: x(0)=20 and x(1)=80, then each x(j) adds 60, so x(12)=740 and the grid
        ' ends at 800.
        x0 = 20 : y0 = 40 : y1 = 60 : y2 = 60 : ramka = 20 : x(0) = x0 : x(1) = x0 + y1
        For j As Int16 = 2 To 12
            x(j) = x(j - 1) + y2
        Next j
        graph.DrawString("GODZINY PLANETARNE" & Space(6) & frmGodzPlanet.lblData.Text, fon11, New SolidBrush(Color.Black),
                         New PointF(x0 + 36, y0 - 24))
        drukujLogo(x0, y0, graph)
        ' Loop index i maps to grid row i-1. The slot on the page is i-wierszPocz, so the row's
        ' top is 40 + 20*slot.
        For i As Short = wierszPocz To lp
            ' The first slot of every page holds the header instead of data. On later pages that
            ' slot's row index was already printed as the last row of the previous page, so no row
            ' is lost or repeated.
            If i - wierszPocz = 0 Then
                graph.DrawRectangle(Pens.Black, x0, y0 + y1 * (i - wierszPocz), y1, ramka)
                For j As Int16 = 0 To 12
                    graph.DrawRectangle(Pens.Black, x(j), y0 + y1 * (i - wierszPocz), y2, ramka)
                Next
                graph.DrawString(frmGodzPlanet.colData.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt1.HeaderText, fon8, Brushes.Black, New Rectangle(x(1), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt2.HeaderText, fon8, Brushes.Black, New Rectangle(x(2), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt3.HeaderText, fon8, Brushes.Black, New Rectangle(x(3), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt4.HeaderText, fon8, Brushes.Black, New Rectangle(x(4), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt5.HeaderText, fon8, Brushes.Black, New Rectangle(x(5), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt6.HeaderText, fon8, Brushes.Black, New Rectangle(x(6), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt7.HeaderText, fon8, Brushes.Black, New Rectangle(x(7), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt8.HeaderText, fon8, Brushes.Black, New Rectangle(x(8), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt9.HeaderText, fon8, Brushes.Black, New Rectangle(x(9), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt10.HeaderText, fon8, Brushes.Black, New Rectangle(x(10), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt11.HeaderText, fon8, Brushes.Black, New Rectangle(x(11), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGodzPlanet.colAspekt12.HeaderText, fon8, Brushes.Black, New Rectangle(x(12), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
            Else
                ' Unless printing in monochrome, rows alternate by index: even rows are pale
                ' yellow and odd rows pale blue.
                If Not wydruk_mono Then
                    If i Mod 2 = 0 Then
                        wypelnij(graph, Color.FromArgb(255, 255, 128), New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka))
                    Else
                        wypelnij(graph, Color.FromArgb(192, 192, 255), New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka))
                    End If
                End If
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                ' Column 0 is the row label from grid cell 0, drawn in fon8. The hour columns
                ' below use cells 1 to 12.
                graph.DrawString(frmGodzPlanet.dgvTabela.Rows(i - 1).Cells(0).Value.ToString,
                                 fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                For j As Int16 = 1 To 12
                    If Not wydruk_mono Then
                        If i Mod 2 = 0 Then
                            ' Hour cells are filled one pixel lower than their border, so the fill
                            ' does not cover the top line of the cell.
                            wypelnij(graph, Color.FromArgb(255, 255, 128),
                                                New Rectangle(x(j), y0 + ramka * (i - wierszPocz) + 1, y2, ramka))
                        Else
                            wypelnij(graph, Color.FromArgb(192, 192, 255),
                                                New Rectangle(x(j), y0 + ramka * (i - wierszPocz) + 1, y2, ramka))
                        End If
                    End If
                    graph.DrawRectangle(Pens.Black, x(j), y0 + ramka * (i - wierszPocz), y2, ramka)
                    ' Both branches draw with fon48, so the first hour column looks the same as
                    ' the rest.
                    If j = 1 Then
                        graph.DrawString(frmGodzPlanet.dgvTabela.Rows(i - 1).Cells(j).Value.ToString,
                                     fon48, Brushes.Black, New Rectangle(x(j), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                    Else
                        graph.DrawString(frmGodzPlanet.dgvTabela.Rows(i - 1).Cells(j).Value.ToString,
                                     fon48, Brushes.Black, New Rectangle(x(j), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                    End If
                Next
            End If
            ' Reset on every row. It stays True only when the loop exits through the page break
            ' below.
            wydruk = False
            ' A page ends at the first row whose top passes 1100, unless it is the last row. With y0 = 40 and ramka = 20 that
            ' is slot 54 (40 + 54*20 = 1120), so a page holds the header and 54 rows.
            If y0 + ramka * (i - wierszPocz) > 1100 AndAlso i < lp Then
                ' Page break: numbers this page at the top right and puts the copy note just below
                ' the last drawn row, at 40 + 20*(slot+1) + 3.
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                ' Storing i as the next start means this row's index becomes the header slot of
                ' the next page.
                epri.HasMorePages = True : wydruk = True : wierszPocz = i : Exit For
            Else : epri.HasMorePages = False : Deklar.ij = i
            End If
        Next i
        ' This is the last page of a multi-page print, because earlier pages raised nrStrony and
        ' this one did not break. It gets its number at x=740, and the copy note goes under row
        ' ij, the last row recorded in the loop.
        If nrStrony > 0 And wydruk = False Then
            nrStrony = nrStrony + 1 : graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False : Exit Sub
        End If
        ' A single-page print gets only the copy note, with no page number. For example, if the
        ' last row sits in slot 10, the note is at 40 + 200 + 23 = 263.
        If wydruk = False Then
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub

    ''' <summary>
    ''' Draws one page of the primary-progressions table from frmProgresje: a five-column grid whose
    ''' cell fills copy each grid row's background colour. Paging works as in godzinaPlan, over rows
    ''' wierszPocz..wiersznum.
    ''' </summary>
    Private Sub progresjePrym(graph As Graphics, epri As Printing.PrintPageEventArgs)
        x0 = 75 : y0 = 50 : ramka = 20 : y1 = 40 : y2 = 140 : y3 = 80 : y4 = 100 : y5 = 260
        ' Columns start at x0=75 with widths 40, 140, 80, 100 and 260, giving edges 115, 255, 335
        ' and 435; the table ends at 695.
        x1 = x0 + y1 : x2 = x1 + y2 : x3 = x2 + y3 : x4 = x3 + y4
        ' Picks the caption for the progression key. If kluczPrym matches none of the three names,
        ' wyraz keeps whatever value it already had.
        If kluczPrym = "Ptolemeusz" Then wyraz = "klucz 1° RA łuku progresji = 1 rok (Ptolemeusz)"
        If kluczPrym = "Naibod" Then wyraz = "klucz 0° 59' 08" & Chr(34) & " RA łuku progresji = 1 rok (Naibod)"
        If kluczPrym = "Solar" Then wyraz = "klucz Ruch dzienny Słońca w RA = 1 rok (Placidus)"
        graph.DrawString(frmProgresje.lblProgresje.Text, fon11, Brushes.Black, New PointF(116, 14))
        ' The planets label is placed immediately after the title, so its x position is the
        ' measured width of the title text.
        szerokosc = graph.MeasureString(frmProgresje.lblProgresje.Text, fon11).Width
        graph.DrawString(frmProgresje.lblPlanety.Text, fon41, Brushes.Black, New PointF(116 + szerokosc, 14))
        graph.DrawString(frmProgresje.lblOsoba.Text, fon11, Brushes.Black, New PointF(80, 33))
        graph.DrawString(frmProgresje.lblDomy.Text, fon11, Brushes.Black, New PointF(530, 33))
        graph.DrawString(wyraz, fon11, Brushes.Black, New PointF(80, 52))
        graph.DrawString("czas GMT", fon11, Brushes.Black, New PointF(440, 52))
        graph.DrawString(frmProgresje.lblData.Text, fon11, Brushes.Black, New PointF(530, 52))
        drukujLogo(x0, y0 - 12, graph)
        ' The logo uses y0-12 = 38. After that the table origin moves to 75.
        y0 = 75
        For j As Int16 = 1 To 5
            kolorek(j) = Brushes.White
        Next
        barwa = Color.White
        ' Break check: 75 + 20*slot passes 1100 first at slot 52 (1115), so a page holds the
        ' header and 52 rows. Unlike godzinaPlan, this check does not exclude the last row.
        For i As Short = wierszPocz To wiersznum
            If i - wierszPocz = 0 Then
                graph.DrawString(frmProgresje.colLp.HeaderText, fon10, Brushes.Black, New Rectangle(x0, y0, y1, ramka), strings)
                graph.DrawString(frmProgresje.colData.HeaderText, fon10, Brushes.Black, New Rectangle(x1, y0, y2, ramka), strings)
                graph.DrawString(frmProgresje.colAspekt1.HeaderText, fon10, Brushes.Black, New Rectangle(x2, y0, y3, ramka), strings)
                graph.DrawString(frmProgresje.colAspekt2.HeaderText, fon10, Brushes.Black, New Rectangle(x3, y0, y4, ramka), strings)
                graph.DrawString(frmProgresje.colAspekt3.HeaderText, fon10, Brushes.Black, New Rectangle(x4, y0, y5, ramka), strings)
            Else
                If Not wydruk_mono Then
                    ' Maps the on-screen row colour to a print brush. Yellow gets its own brush,
                    ' green, salmon and silver map to lighter stock brushes, and any other colour
                    ' prints white.
                    barwa = frmProgresje.dgvTabela.Rows(i - 1).DefaultCellStyle.BackColor
                    If barwa = Color.FromArgb(255, 255, 128) Then
                        kolor = New SolidBrush(Color.FromArgb(255, 255, 128))
                    ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                        kolor = Brushes.LightGreen
                    ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                        kolor = Brushes.LightSalmon
                    ElseIf barwa = Color.Silver Then
                        kolor = Brushes.Gainsboro
                    Else
                        kolor = Brushes.White
                    End If
                    graph.FillRectangle(kolor, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka))
                    ' Only the yellow case creates a new brush, so only that one is disposed. The
                    ' stock brushes from Brushes are left alone.
                    If barwa = Color.FromArgb(255, 255, 128) Then kolor.Dispose()
                End If
                ' Each column has its own format: column 0 uses strings5, column 2 uses fon40, and
                ' column 4 uses strings1.
                graph.DrawString(frmProgresje.dgvTabela.Rows(i - 1).Cells(0).Value.ToString, fon10, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings5)
                graph.DrawString(frmProgresje.dgvTabela.Rows(i - 1).Cells(1).Value.ToString, fon10, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmProgresje.dgvTabela.Rows(i - 1).Cells(2).Value.ToString, fon40, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmProgresje.dgvTabela.Rows(i - 1).Cells(3).Value.ToString, fon10, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmProgresje.dgvTabela.Rows(i - 1).Cells(4).Value.ToString, fon10, Brushes.Black, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka), strings1)
            End If
            ' Borders are drawn after the fills, so the coloured backgrounds do not cover the grid
            ' lines.
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
            graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
            graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
            graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (i - wierszPocz), y5, ramka)
            wydruk = False
            If y0 + ramka * (i - wierszPocz) > 1100 Then
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                epri.HasMorePages = True : wydruk = True : wierszPocz = i : Exit For
            Else : epri.HasMorePages = False : Deklar.ij = i
            End If
        Next i
        ' This closing step matches godzinaPlan, except the final page number is at x=750.
        If nrStrony > 0 And wydruk = False Then
            nrStrony = nrStrony + 1 : graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False : Exit Sub
        End If
        If wydruk = False Then
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub

    ''' <summary>
    ''' Prints the heliocentric and geocentric spherical-coordinate tables from frmSferyczne on a
    ''' single page. Each table is 7 columns by a header plus 12 rows. The method takes no page
    ''' arguments and does no paging.
    ''' </summary>
    Private Sub sfera(graph As Graphics)
        x0 = 25 : y0 = 60 : y1 = 60 : y2 = 120 : x(0) = x0
        ' x(1) = 25+60 = 85, then each later column adds 120, so x(7)=805. The value assigned
        ' first in each pass is always overwritten.
        For j As Int32 = 1 To 7
            x(j) = x(j - 1)
            If j = 1 Then
                x(j) = x(j - 1) + y1
            Else
                x(j) = x(j - 1) + y2
            End If
        Next j
        drukujLogo(x0 + 2, y0 - 5, graph)
        graph.DrawString("WSPÓŁRZĘDNE SFERYCZNE PLANET", fon12, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 30))
        graph.DrawString(frmSferyczne.lblJulianska.Text, fon8, Brushes.Black, New PointF(x0, y0 - 8))
        graph.DrawString(frmSferyczne.lblDelta.Text, fon8, Brushes.Black, New PointF(x0, y0 + 4))
        graph.DrawString(frmSferyczne.lblAyanamsa.Text, fon8, Brushes.Black, New PointF(x0 + 120, y0 + 4))
        graph.DrawString(frmSferyczne.lblSferyczne.Text, fon7, Brushes.Black, New PointF(x0 + 515, y0 - 30))
        graph.DrawString(frmSferyczne.lblData.Text, fon7, Brushes.Black, New PointF(x0 + 660, y0 - 30))
        ' Drawn at y=378, which falls in the 40-pixel gap between the first table (ending at 370)
        ' and the second (starting at 410).
        graph.DrawString(frmSferyczne.lblInfo.Text, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + 318), strings1)
        y0 = y0 + 20
        ' The header row is 50 high and data rows are 20 high. The extra 30 makes row 1 start at
        ' y0+50, directly under the header. Borders subtract wierszPocz but text positions do not,
        ' so the two line up only while wierszPocz is 0.
        For i As Short = 0 To 12
            If i = 0 Then
                ramka = 50
                For j As Short = 1 To 7
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    graph.DrawString(frmSferyczne.dgvSferaHelio.Columns(j - 1).HeaderText, fon9, Brushes.Black, New Rectangle(x(j - 1), y0 + ramka * i, x(j) - x(j - 1), ramka), strings)
                Next
            Else
                ramka = 20
                For j As Short = 1 To 7
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + 30 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    ' In the heliocentric table, data rows 1 and 2 leave columns 2 and 3 blank.
                    If i < 3 And (j = 2 Or j = 3) Then
                        wyraz = " "
                    Else
                        wyraz = frmSferyczne.dgvSferaHelio.Rows(i - 1).Cells(j - 1).Value.ToString
                    End If
                    graph.DrawString(wyraz, fon10, Brushes.Black, New Rectangle(x(j - 1), y0 + 30 + ramka * i, x(j) - x(j - 1), ramka), strings)
                Next
            End If
        Next
        ' The first table spans 50 + 12*20 = 290 pixels, so this leaves a 40-pixel gap before the
        ' geocentric table.
        y0 = y0 + 330
        For i As Short = 0 To 12
            If i = 0 Then
                ramka = 50
                For j As Short = 1 To 7
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    graph.DrawString(frmSferyczne.dgvSferaGeo.Columns(j - 1).HeaderText, fon9, Brushes.Black, New Rectangle(x(j - 1), y0 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings)
                Next
            Else
                ramka = 20
                For j As Short = 1 To 7
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + 30 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    ' In the geocentric table, data rows 1 and 2 leave column 6 blank.
                    If i < 3 And j = 6 Then
                        wyraz = " "
                    Else
                        wyraz = frmSferyczne.dgvSferaGeo.Rows(i - 1).Cells(j - 1).Value.ToString
                    End If
                    graph.DrawString(wyraz, fon10, Brushes.Black, New Rectangle(x(j - 1), y0 + 30 + ramka * i, x(j) - x(j - 1), ramka), strings)
                Next
            End If
        Next

        ' The second table ends at y0+290, so the copy note sits 3 pixels below it.
        graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + 293))
        wydruk = False
    End Sub

    ''' <summary>
    ''' Fills one rectangle with a temporary solid brush that is disposed as soon as the fill is
    ''' done.
    ''' </summary>
    Private Sub wypelnij(graph As Graphics, barwaTla As Color, prostokat As Rectangle)
        Using pedzel As New SolidBrush(barwaTla)
            graph.FillRectangle(pedzel, prostokat)
        End Using
    End Sub

End Class
