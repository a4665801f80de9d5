' Prints two tables onto pages: the figure list from the frmFigury grid and the firdaria table
' from the frmFirdaria grid, together with header labels copied from those forms. Each routine
' handles one page per call: it starts at wierszPocz, draws a column-header row, then data rows
' until the vertical position passes 1100. When a page fills up, it sets HasMorePages, stores the
' resume row in wierszPocz and numbers the page from nrStrony. wierszPocz, nrStrony, wydruk and ij
' must keep their values between the calls for successive pages.
Imports System.Drawing.Printing

Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    Dim wiersz As String
    ''' <summary>
    ''' fon71 is used for the last one or two columns of the figure table, and fon6 for all firdaria
    ''' text.
    ''' </summary>
    Dim fon6, fon71 As Font

    ''' <summary>
    ''' The first loop pass on each page draws column headers instead of data; on later pages
    ''' wierszPocz is the last row already printed, so no row repeats.
    ''' </summary>
    Private Sub figury(ByVal graph As Graphics, ByVal epri As PrintPageEventArgs)
        Dim i As Short
        ' y1..y6 are column widths. CShort(True) is -1, so for "figuryEfem" y2 = 170+16 = 186 and
        ' y3..y5 = 140+40 = 180; otherwise they are 170 and 140.
        x0 = 30 : y0 = 60 : y1 = 40 : y2 = 170 - 16 * CShort(Deklar.horoskop = "figuryEfem") : y3 = 140 - 40 * CShort(Deklar.horoskop = "figuryEfem") : y4 = 140 - 40 * CShort(Deklar.horoskop = "figuryEfem")
        y5 = 140 - 40 * CShort(Deklar.horoskop = "figuryEfem") : y6 = 140
        ' Column left edges are running sums of the widths: normally 30, 70, 240, 380, 520, 660;
        ' for "figuryEfem" 30, 70, 256, 436, 616, 796.
        x1 = x0 + y1 : x2 = x1 + y2 : x3 = x2 + y3 : x4 = x3 + y4 : x5 = x4 + y5 : ramka = 20
        drukujLogo(x0 + 2, y0 - 5, graph)
        graph.DrawString(frmFigury.lblFigury.Text, fon11, Brushes.Black, New PointF(x0 + 40, y0 - 24))
        ' The aspect label shifts to x0+240 for "figuryEfem" and stays at x0+220 otherwise, by the
        ' same -1 trick.
        graph.DrawString(frmFigury.lblAspekty.Text, fon71, Brushes.Black, New PointF(x0 + 220 - 20 * CShort(Deklar.horoskop = "figuryEfem"), y0 - 24))
        graph.DrawString(frmFigury.lblCzas.Text, fon11, Brushes.Black, New PointF(x0 + 580, y0 - 24))
        graph.DrawString(frmFigury.lblOsoba.Text, fon11, Brushes.Black, New PointF(x0, y0 - 8))
        graph.DrawString(frmFigury.lblIleFigur.Text, fon11, Brushes.Black, New PointF(x0 + 580, y0 - 8))
        ' The ayanamsa label is placed 50 units past the measured width of the person's name, so
        ' it never overlaps the name.
        If ved Then
            wiersz = frmFigury.lblOsoba.Text
            szerokosc = graph.MeasureString(wiersz, fon11).Width
            graph.DrawString(frmFigury.lblAyanamsa.Text, fon10, Brushes.Black, New PointF(x0 + szerokosc + 50, y0 - 6))
        End If
        ' Moves the table below the two header text lines.
        y0 += 20
        For i = wierszPocz To lp
            If i - wierszPocz = 0 Then
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (i - wierszPocz), y5, ramka)
                ' The sixth column exists only for "figuryTranzyt"; the same test guards its
                ' border, header, fill and cell.
                If horoskop = "figuryTranzyt" Then graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (i - wierszPocz), y6, ramka)
                graph.DrawString(frmFigury.colLp.HeaderText, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmFigury.colFigura.HeaderText, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmFigury.colDataPocz.HeaderText, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmFigury.colDataKonc.HeaderText, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmFigury.colPlanetaTra.HeaderText, fon9, Brushes.Black, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                If horoskop = "figuryTranzyt" Then graph.DrawString(frmFigury.colPlanetaRad.HeaderText, fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * (i - wierszPocz), y6, ramka), strings)
            Else
                ' In colour mode, the four known grid row colours map to printing brushes and any
                ' other colour prints white; in mono mode no fill is drawn at all.
                If wydruk_mono = False Then
                    barwa = frmFigury.dgvFigury.Rows(i - 1).DefaultCellStyle.BackColor
                    If barwa = Color.FromArgb(255, 128, 128) Then kolor = Brushes.LightSalmon _
                    Else If barwa = Color.FromArgb(255, 92, 92) Then kolor = Brushes.Salmon _
                    Else If barwa = Color.FromArgb(128, 255, 128) Then kolor = Brushes.LightGreen _
                    Else If barwa = Color.FromArgb(92, 255, 92) Then kolor = Brushes.LimeGreen _
                    Else kolor = Brushes.White
                    graph.FillRectangle(kolor, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka))
                    If horoskop = "figuryTranzyt" Then graph.FillRectangle(kolor, New Rectangle(x5, y0 + ramka * (i - wierszPocz), y6, ramka))
                End If
                ' Grid row i-1 prints on loop index i, because index wierszPocz is taken by the
                ' header row.
                graph.DrawString(frmFigury.dgvFigury.Rows(i - 1).Cells(0).Value.ToString, fon11, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmFigury.dgvFigury.Rows(i - 1).Cells(1).Value.ToString, fon11, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmFigury.dgvFigury.Rows(i - 1).Cells(2).Value.ToString, fon11, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmFigury.dgvFigury.Rows(i - 1).Cells(3).Value.ToString, fon11, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmFigury.dgvFigury.Rows(i - 1).Cells(4).Value.ToString, fon71, Brushes.Black, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                If horoskop = "figuryTranzyt" Then graph.DrawString(frmFigury.dgvFigury.Rows(i - 1).Cells(5).Value.ToString, fon71, Brushes.Black, New Rectangle(x5, y0 + ramka * (i - wierszPocz), y6, ramka), strings)
                ' Borders are drawn after the fill so the fill does not cover them.
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (i - wierszPocz), y5, ramka)
                If horoskop = "figuryTranzyt" Then graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (i - wierszPocz), y6, ramka)
            End If
            ' wydruk becomes True only when this row triggers a page break, which tells the code
            ' after the loop how the loop ended.
            wydruk = False
            ' With y0 = 80 and ramka = 20 the test first passes at 52 rows past the header
            ' (80+20*52 = 1120), so a full page holds 52 data rows.
            If y0 + ramka * (i - wierszPocz) > 1100 Then
                nrStrony += 1
                graph.DrawString("Strona " + nrStrony.ToString, fon7, Brushes.Black, New PointF(740, 15))
                ' copy is printed just below the last drawn row.
                graph.DrawString(copy, fon7, Brushes.Black, New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                ' The row just printed becomes the header slot of the next page.
                epri.HasMorePages = True : wydruk = True : wierszPocz = i : Exit For
            Else : epri.HasMorePages = False : ij = i
            End If
        Next
        ' The last page gets a number only if earlier pages exist; a one-page printout carries no
        ' page number, only copy, placed using ij, the last row drawn.
        If nrStrony > 0 And wydruk = False Then
            nrStrony += 1 : graph.DrawString("Strona " + nrStrony.ToString, fon7, Brushes.Black, New PointF(740, 15))
            graph.DrawString(copy, fon7, Brushes.Black, New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False : Exit Sub
        Else : If wydruk = False Then graph.DrawString(copy, fon7, Brushes.Black, New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub

    ''' <summary>
    ''' Prints rows 1 to 84 of the firdaria grid, paginated in the same way as figury.
    ''' </summary>
    Private Sub firdaria(ByVal graph As Graphics, ByVal epri As PrintPageEventArgs)
        Dim i, j As Short
        x0 = 25 : y0 = 60 : barwa = Color.Black
        ' Column boundaries 25, 45, 155, 200, 245, 805 give widths 20, 110, 45, 45, 560.
        x(0) = x0 : x(1) = x0 + 20 : x(2) = x0 + 130 : x(3) = x0 + 175 : x(4) = x0 + 220 : x(5) = x0 + 780
        drukujLogo(x0 + 2, y0 - 5, graph)  'drukowanie logo
        graph.DrawString("FIRDARIA", fon12, Brushes.Black, New PointF(x0 + 40, y0 - 30))
        graph.DrawString(frmFirdaria.lblOsoba.Text, fon12, Brushes.Black, New PointF(x0 + 200, y0 - 30))
        graph.DrawString(frmFirdaria.lblUrodzenie.Text, fon10, Brushes.Black, New PointF(x0 + 660, y0 - 28))
        For i = wierszPocz To 84
            If i - wierszPocz = 0 Then                                       'drukowanie naglowkow kolumn
                ' The header row is 30 high and data rows are 20 high. Data rows are shifted down
                ' by 10, so the first data row starts at y0+10+20 = y0+30, right under the header.
                ramka = 30
                For j = 1 To 5
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    graph.DrawString(frmFirdaria.dgvTabela.Columns(j - 1).HeaderText, fon6, Brushes.Black, New Rectangle(x(j - 1), y0 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings)
                Next
            Else
                ramka = 20
                If wydruk_mono = False Then
                    barwa = frmFirdaria.dgvTabela.Rows(i - 1).DefaultCellStyle.BackColor
                    ' Only Gold rows keep a colour; every other row, and every row in mono mode,
                    ' is filled white.
                    If barwa = Color.Gold Then kolor = Brushes.Gold _
                    Else kolor = Brushes.White
                Else
                    kolor = Brushes.White
                End If
                For j = 1 To 5
                    graph.FillRectangle(kolor, New Rectangle(x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka))
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    ' The three leading spaces indent each cell value within its box.
                    wyraz = "   " + frmFirdaria.dgvTabela.Rows(i - 1).Cells(j - 1).Value.ToString
                    If j < 5 Then graph.DrawString(wyraz, fon6, Brushes.Black, New Rectangle(x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings)
                    ' The wide last column uses the strings1 format instead of strings.
                    If j = 5 Then graph.DrawString(wyraz, fon6, Brushes.Black, New Rectangle(x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings1)
                Next
            End If
            wydruk = False
            ' The test leaves out the 10-unit shift: 60+20*53 = 1120 > 1100, so a page breaks
            ' after 53 data rows.
            If y0 + ramka * (i - wierszPocz) > 1100 Then
                nrStrony += 1
                graph.DrawString("Strona " + nrStrony.ToString, fon6, Brushes.Black, New PointF(770, 20))
                graph.DrawString(copy, fon6, Brushes.Black, New PointF(x0, y0 + 10 + ramka * (i - wierszPocz) + ramka + 3))
                epri.HasMorePages = True : wydruk = True : wierszPocz = i : Exit For
            Else : epri.HasMorePages = False : ij = i
            End If
        Next
        If nrStrony > 0 And wydruk = False Then
            nrStrony += 1
            graph.DrawString("Strona " + nrStrony.ToString, fon6, Brushes.Black, New PointF(770, 20))
            ' The +13 is the 10-unit data-row shift plus a 3-unit gap.
            graph.DrawString(copy, fon6, Brushes.Black, New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 13))
            epri.HasMorePages = False : Exit Sub
        Else : If wydruk = False Then graph.DrawString(copy, fon6, Brushes.Black, New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 13))
        End If
    End Sub

End Class
