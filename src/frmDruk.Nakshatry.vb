' Prints one page of the nakshatra table held in frmLeonowe.dgvNakshatry: a logo and three labels
' at the top, a header row, then one grid row per table line, with the grid's cell colours and
' text. It is built to run once per PrintPage event. The fields wierszPocz, nrStrony, wydruk and
' ij keep their values between calls. When a page fills, HasMorePages is set True and the next
' call resumes from the row where drawing stopped. After the rows it redraws some column lines and
' adds a footer with the copy text and a gunas legend, numbering pages only once a page break has
' occurred.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class frmDruk
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Width of the ninth table column, assigned on every call together with the other widths
    ''' below.
    ''' </summary>
    Dim y8 As Integer
    ''' <summary>
    ''' Each table line is ramka units high. Loop index i draws grid row Rows(i - 1), except that
    ''' offset 0 of every page holds the column header row instead.
    ''' </summary>
    Private Sub nakshatry(ByVal graph As System.Drawing.Graphics, ByVal epri As System.Drawing.Printing.PrintPageEventArgs)
        ' y1 to y8 are column widths in page units; y1 is used for both the first and the eighth
        ' column.
        x0 = 40
        y0 = 40
        y1 = 35
        y2 = 105
        y3 = 35
        y4 = 40
        y5 = 65
        y6 = 210
        y7 = 160
        y8 = 55
        ' Left edges are running sums of the widths: x1=75, x2=180, x3=215, x4=255, x5=320,
        ' x6=530, x7=690, x8=725, so the table spans x=40 to x=780.
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        x4 = x3 + y4
        x5 = x4 + y5
        x6 = x5 + y6
        x7 = x6 + y7
        x8 = x7 + y1
        ramka = 20
        drukujLogo(x0 + 2, y0 + 3, graph)
        graph.DrawString(frmLeonowe.lblLeonowe.Text, fon11, New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(x0 + 40, y0 - 16))
        wiersz = frmLeonowe.lblStrefa.Text
        szerokosc = graph.MeasureString(wiersz, fon11).Width
        ' The zone label is right-aligned so it ends at x=730.
        graph.DrawString(wiersz, fon11, System.Drawing.Brushes.Black, New PointF(730 - szerokosc, y0 - 24))
        ' The ayanamsa label reuses the zone label's width, so the two labels share a left edge,
        ' not a right edge.
        graph.DrawString(frmLeonowe.lblAyanamsa.Text, fon9, System.Drawing.Brushes.Black, New PointF(730 - szerokosc, y0 - 7))
        ' The table starts 20 units below the header labels, at y=60. Every row top is y0 + ramka
        ' * (i - wierszPocz).
        y0 = y0 + 20

        ' On a continuation page, wierszPocz is the index that overflowed the previous page. That
        ' grid row was already printed there, so its slot here becomes the header row and data
        ' resumes with the next grid row.
        For i As Short = wierszPocz To wiersznum
            If i - wierszPocz = 0 Then
                graph.DrawRectangle(System.Drawing.Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x4, y0 + ramka * (i - wierszPocz), y5, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x5, y0 + ramka * (i - wierszPocz), y6, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x6, y0 + ramka * (i - wierszPocz), y7, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x7, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x8, y0 + ramka * (i - wierszPocz), y8, ramka)
                graph.DrawString(frmLeonowe.colLp.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmLeonowe.colNak.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                ' Unlike the other columns, the third column's header is fixed text rather than
                ' the grid's header text.
                graph.DrawString("Lord", fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmLeonowe.colGuny.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmLeonowe.colPur.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                graph.DrawString(frmLeonowe.colZakresCzasu.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x5, y0 + ramka * (i - wierszPocz), y6, ramka), strings)
                graph.DrawString(frmLeonowe.colZakresStopni.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x6, y0 + ramka * (i - wierszPocz), y7, ramka), strings)
                graph.DrawString(frmLeonowe.colPada.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x7, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmLeonowe.colNavamsa.HeaderText, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x8, y0 + ramka * (i - wierszPocz), y8, ramka), strings)
            Else
                'zaweranie tla wiersza nastepnego
                If Not wydruk_mono Then
                    ' Builds brushes for cells 1 to 9 from each cell's Style.BackColor. In mono
                    ' printing no backgrounds are filled.
                    For j As Short = 1 To 9
                        barwa = frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(j - 1).Style.BackColor
                        kolorek(j) = New System.Drawing.SolidBrush(barwa)
                    Next j
                    graph.FillRectangle(kolorek(1), x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                    graph.FillRectangle(kolorek(2), x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                    graph.FillRectangle(kolorek(3), x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                    graph.FillRectangle(kolorek(4), x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                    graph.FillRectangle(kolorek(5), x4, y0 + ramka * (i - wierszPocz), y5, ramka)
                    graph.FillRectangle(kolorek(6), x5, y0 + ramka * (i - wierszPocz), y6, ramka)
                    graph.FillRectangle(kolorek(7), x6, y0 + ramka * (i - wierszPocz), y7, ramka)
                    graph.FillRectangle(kolorek(8), x7, y0 + ramka * (i - wierszPocz), y1, ramka)
                    graph.FillRectangle(kolorek(9), x8, y0 + ramka * (i - wierszPocz), y8, ramka)
                End If
                graph.DrawRectangle(System.Drawing.Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x4, y0 + ramka * (i - wierszPocz), y5, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x5, y0 + ramka * (i - wierszPocz), y6, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x6, y0 + ramka * (i - wierszPocz), y7, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x7, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(System.Drawing.Pens.Black, x8, y0 + ramka * (i - wierszPocz), y8, ramka)
                ' When the eighth cell is not "1", columns 2 to 5 are refilled one unit higher and
                ' two units taller. This paints over the border shared with the row above, so
                ' those cells read as one block with the previous row. Each fill starts one unit
                ' right of the column's left edge so that edge line survives. The i > 1 test
                ' leaves the first grid row alone.
                If Not frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(7).Value.ToString = "1" And i > 1 Then
                    graph.FillRectangle(kolorek(2), x1 + 1, y0 + ramka * (i - wierszPocz) - 1, y2, ramka + 2)
                    graph.FillRectangle(kolorek(3), x2 + 1, y0 + ramka * (i - wierszPocz) - 1, y3, ramka + 2)
                    graph.FillRectangle(kolorek(4), x3 + 1, y0 + ramka * (i - wierszPocz) - 1, y4, ramka + 2)
                    graph.FillRectangle(kolorek(5), x4 + 1, y0 + ramka * (i - wierszPocz) - 1, y5, ramka + 2)
                End If
                ' The row's brushes are released here; the slots get a stock brush back.
                If Not wydruk_mono Then
                    For j As Short = 1 To 9
                        kolorek(j).Dispose() : kolorek(j) = Brushes.White
                    Next j
                End If
                ' Text is drawn only after every fill of the row, so the merge fill above cannot
                ' cover it.
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(0).Value.ToString, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(1).Value.ToString, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                ' Columns 3, 7 and 9 use fon48; the other columns use fon8.
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(2).Value.ToString, fon48, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(3).Value.ToString, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(4).Value.ToString, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(5).Value.ToString, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x5, y0 + ramka * (i - wierszPocz), y6, ramka), strings)
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(6).Value.ToString, fon48, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x6, y0 + ramka * (i - wierszPocz), y7, ramka), strings)
                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(7).Value.ToString, fon8, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x7, y0 + ramka * (i - wierszPocz), y1, ramka), strings)

                graph.DrawString(frmLeonowe.dgvNakshatry.Rows(i - 1).Cells(8).Value.ToString, fon48, System.Drawing.Brushes.Black, New System.Drawing.Rectangle(x8, y0 + ramka * (i - wierszPocz), y8, ramka), strings)
            End If
            ' Reset on every row, so after the loop wydruk is True only if the loop ended through
            ' a page break.
            wydruk = False

            ' Breaks once a row top passes 1100. With y0=60 and ramka=20, offset 52 lands exactly
            ' on 1100 and continues, while offset 53 lands on 1120 and breaks. A full page
            ' therefore holds the header plus 53 grid rows.
            If y0 + ramka * (i - wierszPocz) > 1100 Then
                '.............. Naglowki stron .......................
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740.0F, 15.0F))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                graph.DrawString("Gunas : R - Rajas  T - Tamas  S - Sattvas", fon7, New SolidBrush(Color.Black), New PointF(600, y0 + ramka * (i - wierszPocz) + ramka + 3))
                ' Vertical lines at x2 to x5 are redrawn over this page's full table height,
                ' restoring borders that the merge fills may have crossed. The horizontal line
                ' from x1 to x5 closes the last row's cells in those columns.
                graph.DrawLine(Pens.Black, x2, y0, x2, y0 + ramka * (i - wierszPocz + 1))
                graph.DrawLine(Pens.Black, x3, y0, x3, y0 + ramka * (i - wierszPocz + 1))
                graph.DrawLine(Pens.Black, x4, y0, x4, y0 + ramka * (i - wierszPocz + 1))
                graph.DrawLine(Pens.Black, x5, y0, x5, y0 + ramka * (i - wierszPocz + 1))
                graph.DrawLine(Pens.Black, x1, y0 + ramka * (i - wierszPocz + 1), x5, y0 + ramka * (i - wierszPocz + 1))
                ' HasMorePages True makes the print run raise another page event. wierszPocz = i
                ' hands that call its restart index.
                epri.HasMorePages = True
                wydruk = True
                wierszPocz = i
                Exit For
            Else
                ' ij records the last row drawn, so the footer after the loop can be placed just
                ' under it.
                epri.HasMorePages = False
                ij = i
            End If
        Next i
        ' nrStrony > 0 means earlier pages were numbered, so this final page is numbered too. If
        ' wydruk is True, the page-break branch has already drawn this page's footer and nothing
        ' more is added.
        If nrStrony > 0 And wydruk = False Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740.0F, 15.0F))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            graph.DrawString("Gunas : R - Rajas  T - Tamas  S - Sattvas", fon7, New SolidBrush(Color.Black), New PointF(600, y0 + ramka * (ij - wierszPocz) + ramka + 3))

            graph.DrawLine(Pens.Black, x2, y0, x2, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x3, y0, x3, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x4, y0, x4, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x5, y0, x5, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x1, y0 + ramka * (ij - wierszPocz + 1), x5, y0 + ramka * (ij - wierszPocz + 1))

            ' Last page of a multi-page run: no further page event follows.
            epri.HasMorePages = False
            Exit Sub
        ElseIf wydruk = False Then

            ' Single-page case: the same footer and closing lines as the last page, but without a
            ' page number.
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            graph.DrawString("Gunas : R - Rajas  T - Tamas  S - Sattvas", fon7, New SolidBrush(Color.Black), New PointF(600, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            graph.DrawLine(Pens.Black, x2, y0, x2, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x3, y0, x3, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x4, y0, x4, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x5, y0, x5, y0 + ramka * (ij - wierszPocz + 1))
            graph.DrawLine(Pens.Black, x1, y0 + ramka * (ij - wierszPocz + 1), x5, y0 + ramka * (ij - wierszPocz + 1))
        End If
    End Sub

End Class
