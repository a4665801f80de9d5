' Prints two tables from other open forms onto PrintDocument pages: the grid of frmMidpunkty in
' tabeleMid and the grid of frmTattwy in tattwyDzienne. Each call draws one page: the title
' labels, a header row, then grid rows from the shared cursor wierszPocz up to lp, reading cell
' text and colours from the source DataGridView at print time. Once a row's top passes 1100, the
' page is numbered, HasMorePages is set and wierszPocz is moved, so the next PrintPage call
' resumes at the next row. nrStrony, wydruk and ij are shared form fields; they carry page state
' from one call to the next and feed the footer drawn after the loop.
Imports System.Drawing.Printing

Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' x5 to x9 are left edges of the later tabeleMid columns, and x10 is the third column's left
    ''' edge when kontharm is not "n"; all are recomputed on every call.
    ''' </summary>
    Private x5 As Integer
    Private x6 As Integer
    Private x7 As Integer
    Private x8 As Integer
    Private x9 As Integer
    Private x10 As Integer
    ''' <summary>
    ''' StringFormat passed to the header cells of tattwyDzienne; it is not assigned in either
    ''' method.
    ''' </summary>
    Private strings4 As StringFormat

    ''' <summary>
    ''' Lays out one page of the frmMidpunkty grid; header cells come from the grid's column
    ''' HeaderText and data cells from Rows(i - 1).
    ''' </summary>
    Private Sub tabeleMid(ByVal graph As Graphics, ByVal epri As PrintPageEventArgs)
        x0 = 30 : y0 = 60 : y1 = 30 : y2 = 110 : y3 = 70 : y4 = 120 : y5 = 100 : y6 = 50
        ' Each left edge is the previous edge plus a width: x1=60, x2=170, x3=240, x4=360, x5=390,
        ' x6=490, x7=560, x8=660, x9=730, and the last column ends at 780; x10=130 is used only in
        ' the alternate layout.
        x1 = x0 + y1 : x2 = x1 + y2 : x3 = x2 + y3 : x4 = x3 + y4 : x5 = x4 + y1 : x6 = x5 + y5 : x7 = x6 + y3 : x8 = x7 + y5 : x9 = x8 + y3 : x10 = x1 + y3
        ramka = 20
        drukujLogo(x0 + 2, y0 - 15, graph)
        graph.DrawString(frmMidpunkty.lblAspekt.Text, fon11, New SolidBrush(Color.Black), New PointF(x0 + 40, 15))
        graph.DrawString(frmMidpunkty.lblOrb.Text, fon11, New SolidBrush(Color.Black), New PointF(x0 + 645, 15))
        graph.DrawString(frmMidpunkty.lblOsoba.Text, fon10, New SolidBrush(Color.Black), New PointF(x0 + 40, 33))
        ' When ved is set, the ayanamsa label is measured so that its right end lands at x=750.
        If ved = True Then
            szerokosc = graph.MeasureString(frmMidpunkty.lblAyanamsa.Text, fon9).Width
            graph.DrawString(frmMidpunkty.lblAyanamsa.Text, fon9, Brushes.Black, New PointF(750 - szerokosc, 33))
        End If
        ' The first pass (i = wierszPocz) draws only the header, so data row i uses grid row i - 1
        ' and the page's first data row is grid row wierszPocz.
        For i = wierszPocz To lp
            'RAMKI NAGLOWKA
            If i - wierszPocz = 0 Then
                ' The header row is 30 high and sits at y0=60, which makes it end at 90, exactly
                ' where the first data row starts (70 + 20 * 1).
                ramka = 30
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                ' Both layouts cover 60 to 240: with "n" the wide 110 column comes first and the
                ' 70 column follows at x2=170; otherwise the 70 column comes first and the 110
                ' column starts at x10=130.
                If kontharm = "n" Then
                    graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                    graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                Else
                    graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y3, ramka)
                    graph.DrawRectangle(Pens.Black, x10, y0 + ramka * (i - wierszPocz), y2, ramka)
                End If
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (i - wierszPocz), y5, ramka)
                graph.DrawRectangle(Pens.Black, x6, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x7, y0 + ramka * (i - wierszPocz), y5, ramka)
                graph.DrawRectangle(Pens.Black, x8, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x9, y0 + ramka * (i - wierszPocz), y6, ramka)
                'GRAFIKA KOMORKI NAGLOWKA
                graph.DrawString(frmMidpunkty.colLp.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                If kontharm = "n" Then
                    graph.DrawString(frmMidpunkty.colMidpunkty.HeaderText, fon8, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                    graph.DrawString(frmMidpunkty.colPlaneta.HeaderText, fon8, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                Else
                    graph.DrawString(frmMidpunkty.colMidpunkty.HeaderText, fon8, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                    graph.DrawString(frmMidpunkty.colPlaneta.HeaderText, fon8, Brushes.Black, New Rectangle(x10, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                End If
                graph.DrawString(frmMidpunkty.colAspekt.HeaderText, fon8, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmMidpunkty.colAplik.HeaderText, fon8, Brushes.Black, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                ' The columns at x5 and x7 are the only ones whose header and data text use fon48;
                ' the others use fon8.
                graph.DrawString(frmMidpunkty.colPozdyrek.HeaderText, fon48, Brushes.Black, New Rectangle(x5, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                graph.DrawString(frmMidpunkty.colPozDyrekEkl.HeaderText, fon8, Brushes.Black, New Rectangle(x6, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmMidpunkty.colPozRadix.HeaderText, fon48, Brushes.Black, New Rectangle(x7, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                graph.DrawString(frmMidpunkty.colPozRadixEkl.HeaderText, fon8, Brushes.Black, New Rectangle(x8, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmMidpunkty.colOrb.HeaderText, fon8, Brushes.Black, New Rectangle(x9, y0 + ramka * (i - wierszPocz), y6, ramka), strings)
            Else
                'RAMKI TABELI
                y0 = 70
                ' Data rows are 20 high, offset from y0=70 by (i - wierszPocz), so the first data
                ' row on a page (offset 1) is at 90.
                ramka = 20
                ' In monochrome mode kolor is not reassigned here, so the fill uses whatever brush
                ' that field already holds; otherwise it takes the grid row's BackColor.
                If wydruk_mono = False Then
                    barwa = frmMidpunkty.dgvTabela.Rows(i - 1).DefaultCellStyle.BackColor
                    kolor = New SolidBrush(barwa)
                End If
                ' Fills come first, then text, then borders, so the black frames are drawn over
                ' the coloured backgrounds.
                graph.FillRectangle(kolor, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka))
                If kontharm = "n" Then
                    graph.FillRectangle(kolor, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka))
                Else
                    graph.FillRectangle(kolor, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y3, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x10, y0 + ramka * (i - wierszPocz), y2, ramka))
                End If
                graph.FillRectangle(kolor, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka))
                graph.FillRectangle(kolor, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y1, ramka))
                graph.FillRectangle(kolor, New Rectangle(x5, y0 + ramka * (i - wierszPocz), y5, ramka))
                graph.FillRectangle(kolor, New Rectangle(x6, y0 + ramka * (i - wierszPocz), y3, ramka))
                graph.FillRectangle(kolor, New Rectangle(x7, y0 + ramka * (i - wierszPocz), y5, ramka))
                graph.FillRectangle(kolor, New Rectangle(x8, y0 + ramka * (i - wierszPocz), y3, ramka))
                graph.FillRectangle(kolor, New Rectangle(x9, y0 + ramka * (i - wierszPocz), y6, ramka))
                'GRAFIKA KOMORKI TABELI
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(0).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                If kontharm = "n" Then
                    graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(1).Value.ToString, fon8, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                    graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(2).Value.ToString, fon8, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                Else
                    graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(1).Value.ToString, fon8, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                    graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(2).Value.ToString, fon8, Brushes.Black, New Rectangle(x10, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                End If
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(3).Value.ToString, fon8, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(4).Value.ToString, fon8, Brushes.Black, New Rectangle(x4, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(5).Value.ToString, fon48, Brushes.Black, New Rectangle(x5, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(6).Value.ToString, fon8, Brushes.Black, New Rectangle(x6, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(7).Value.ToString, fon48, Brushes.Black, New Rectangle(x7, y0 + ramka * (i - wierszPocz), y5, ramka), strings)
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(8).Value.ToString, fon8, Brushes.Black, New Rectangle(x8, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmMidpunkty.dgvTabela.Rows(i - 1).Cells(9).Value.ToString, fon8, Brushes.Black, New Rectangle(x9, y0 + ramka * (i - wierszPocz), y6, ramka), strings)

                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                If kontharm = "n" Then
                    graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                    graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                Else
                    graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y3, ramka)
                    graph.DrawRectangle(Pens.Black, x10, y0 + ramka * (i - wierszPocz), y2, ramka)
                End If
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
                graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (i - wierszPocz), y5, ramka)
                graph.DrawRectangle(Pens.Black, x6, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x7, y0 + ramka * (i - wierszPocz), y5, ramka)
                graph.DrawRectangle(Pens.Black, x8, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x9, y0 + ramka * (i - wierszPocz), y6, ramka)
            End If
            wydruk = False
            ' At 70 + 20 * k > 1100 the break happens at k=52 (top 1110), so a page holds 52 data
            ' rows and the copy line is drawn at 1110 + 20 + 3 = 1133.
            If y0 + ramka * (i - wierszPocz) > 1100 Then
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " + nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' Row i - 1 was the last one printed; on the next page the header takes slot i
                ' again, and its first data row is grid row i.
                wierszPocz = i
                Exit For
            Else
                ' ij records the last row drawn without a break, so the footer after the loop sits
                ' below it.
                epri.HasMorePages = False
                ij = i
            End If
        Next
        ' The last page of a multi-page print (nrStrony already above 0 and no break on this pass)
        ' gets a page number; a single-page print gets only the copy line.
        If nrStrony > 0 And wydruk = False Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " + nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
        Else
            If wydruk = False Then graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub

    ''' <summary>
    ''' Lays out one page of the frmTattwy grid; unlike tabeleMid, the header pass also prints a
    ''' data row, and rows are read as Rows(i).
    ''' </summary>
    Private Sub tattwyDzienne(ByVal graph As Graphics, ByVal epri As PrintPageEventArgs)
        ' With y1=30 and y2=140, the columns start at 20, 50, 190, 330, 470 and 610, and the table
        ' ends at x(6)=750; x(6) is computed but does not start a column.
        x0 = 20 : y0 = 50 : ramka = 20 : y1 = 30 : y2 = 140 : x1 = 0
        x(1) = x0 + y1
        For i As Int16 = 2 To 6
            x(i) = x(i - 1) + y2
        Next
        graph.DrawString("TATTWY   " + frmTattwy.lblData.Text, fon11, New SolidBrush(Color.Black), New PointF(x0 + 36, y0 - 22))
        graph.DrawString(frmTattwy.lblMiasto.Text, fon11, Brushes.Black, New PointF(x0 + 300, y0 - 22))
        szerokosc = graph.MeasureString(frmTattwy.lblCzas.Text, fon10).Width
        ' The time label is measured so that it ends at x=720 on the title line, 22 above the
        ' table top.
        graph.DrawString(frmTattwy.lblCzas.Text, fon10, New SolidBrush(Color.Black), New PointF(720 - szerokosc, y0 - 22))
        drukujLogo(x0, y0, graph)
        For i As Int16 = wierszPocz To lp
            If i - wierszPocz = 0 Then
                ' The header row is 40 high at y0=50, so it ends at 90; the header text offset
                ' ramka * (i - wierszPocz) is always 0 in this branch.
                graph.DrawRectangle(Pens.Black, x0, y0 + y1 * (i - wierszPocz), y1, 40)
                For j As Int16 = 1 To 5
                    graph.DrawRectangle(Pens.Black, x(j), y0 + y1 * (i - wierszPocz), y2, 40)
                Next
                graph.DrawString(frmTattwy.colAspekt0.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, 40), strings4)
                graph.DrawString(frmTattwy.colAspekt1.HeaderText, fon8, Brushes.Black, New Rectangle(x(1), y0 + ramka * (i - wierszPocz), y2, 40), strings4)
                graph.DrawString(frmTattwy.colAspekt2.HeaderText, fon8, Brushes.Black, New Rectangle(x(2), y0 + ramka * (i - wierszPocz), y2, 40), strings4)
                graph.DrawString(frmTattwy.colAspekt3.HeaderText, fon8, Brushes.Black, New Rectangle(x(3), y0 + ramka * (i - wierszPocz), y2, 40), strings4)
                graph.DrawString(frmTattwy.colAspekt4.HeaderText, fon8, Brushes.Black, New Rectangle(x(4), y0 + ramka * (i - wierszPocz), y2, 40), strings4)
                graph.DrawString(frmTattwy.colAspekt5.HeaderText, fon8, Brushes.Black, New Rectangle(x(5), y0 + ramka * (i - wierszPocz), y2, 40), strings4)
                ' Moving y0 to 90 puts data offset 0 directly under the header, so the same pass
                ' goes on to print grid row wierszPocz.
                y0 = 90
            End If
            'RAMKI TABELI
            If wydruk_mono = False Then
                ' Only the first column gets an explicit white fill; the five data columns are
                ' filled from each cell's own BackColor.
                graph.FillRectangle(New SolidBrush(Color.White), New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka))
            End If
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
            ' Grid rows are indexed by i; only the vertical position is counted from the page start.
            graph.DrawString(frmTattwy.dgvTabela.Rows(i).Cells(0).Value.ToString, fon7, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
            For j As Int16 = 1 To 5
                If wydruk_mono = False Then
                    barwa = frmTattwy.dgvTabela.Rows(i).Cells(j).Style.BackColor
                    ' A new brush is created for each coloured cell and disposed when the Using
                    ' block ends.
                    Using pedzel As New SolidBrush(barwa)
                        ' The fill starts one unit below the row top and is drawn before the
                        ' border, which then frames it.
                        graph.FillRectangle(pedzel, New Rectangle(x(j), y0 + ramka * (i - wierszPocz) + 1, y2, ramka))
                    End Using
                End If
                barwa = frmTattwy.dgvTabela.Rows(i).Cells(j).Style.ForeColor
                graph.DrawRectangle(Pens.Black, x(j), y0 + ramka * (i - wierszPocz), y2, ramka)
                ' White text is used only in colour printing when the cell's ForeColor is White;
                ' monochrome pages always get black text, since they have no fills.
                If barwa = Color.White And wydruk_mono = False Then
                    graph.DrawString(frmTattwy.dgvTabela.Rows(i).Cells(j).Value.ToString, fon8, Brushes.White, New Rectangle(x(j), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                Else
                    graph.DrawString(frmTattwy.dgvTabela.Rows(i).Cells(j).Value.ToString, fon8, Brushes.Black, New Rectangle(x(j), y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                End If
            Next
            wydruk = False
            ' With y0=90, the break comes at 90 + 20 * k > 1100, so k=51 (top 1110) and the page
            ' holds 52 rows, wierszPocz through wierszPocz + 51.
            If y0 + ramka * (i - wierszPocz) > 1100 Then
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " + nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                wierszPocz = i + 1 ' the header slot also holds a data row, so row i must not come again
                Exit For
            Else
                epri.HasMorePages = False
                ij = i
            End If
        Next
        ' As in tabeleMid, only a multi-page print numbers its last page; when everything fits on
        ' one page, only the copy line is drawn below row ij.
        If nrStrony > 0 And wydruk = False Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " + nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
        Else
            If wydruk = False Then graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub

End Class
