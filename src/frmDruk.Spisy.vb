' Draws two kinds of paged printout onto the Graphics of a PrintPage event. spisy lays out a
' bordered table from the person list or one of the two base lists, and retroPlanet prints the
' retrograde table from frmAspektyG. Both are called once per page: they resume at the row in
' wierszPocz, stop when a row passes the page bottom, set HasMorePages, and move wierszPocz
' forward so the next call continues there. nrStrony keeps the page count between calls, and each
' page ends with the copy text drawn under its last row. Column positions are recomputed on every
' call.
Imports System.Drawing.Printing
Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' y6 and y7 are column widths that spisy assigns again at the start of every call (38 and
    ''' 100).
    ''' </summary>
    Dim y6 As Integer
    Dim y7 As Integer
    ''' <summary>
    ''' fon16 is the title font in spisy; fon78 is the font of the label column in retroPlanet.
    ''' </summary>
    Dim fon16 As Font
    Dim fon78 As Font

    ''' <summary>
    ''' Draws one page of the list table. The first slot on every page holds the column headers, so
    ''' a page that continues after a break starts with the header again.
    ''' </summary>
    Private Sub spisy(ByVal graph As Graphics, ByVal epri As Printing.PrintPageEventArgs)
        ' ###### spis tematyczny #######
        x0 = 25
        y0 = 40 '###30 druk###
        y1 = 30
        y2 = 65
        y3 = 100
        y4 = 85
        y5 = 20
        y6 = 38
        y7 = 100
        x(0) = x0
        '#### LISTA OSÓB ####
        If horoskop = "osoby" Then '###### '#### LISTA OSÓB ####
            ' Each column edge is the previous edge plus a fixed width. With x0 = 25 the edges run
            ' 55, 120, 220, 240, 340, 440, 505, 543, 581, 621, then 38 apart up to 1153 for column
            ' 24.
            For n As Integer = 1 To 24
                x(n) = x(n - 1)
                If n = 1 Then
                    x(n) = x(n - 1) + y1
                ElseIf n = 2 Then
                    x(n) = x(n - 1) + y2
                ElseIf n = 3 Or n = 6 Then
                    x(n) = x(n - 1) + y3
                ElseIf n = 4 Then
                    x(n) = x(n - 1) + y5
                ElseIf n = 5 Then
                    x(n) = x(n - 1) + y7
                ElseIf n = 7 Then
                    x(n) = x(n - 1) + y2
                ElseIf n = 10 Then
                    x(n) = x(n - 1) + y6 + 2
                Else
                    x(n) = x(n - 1) + y6
                End If
            Next n
        Else
            '#### LISTA BAZY ####
            x0 = 50 '#### druk #### 
            x(0) = x0
            ' Nine columns for the base lists. With x0 = 50 the edges run 80, 200, 320, 350, 435,
            ' 500, 620, 740, 780.
            For n As Integer = 1 To 9
                x(n) = x(n - 1)
                If n = 1 Or n = 4 Then
                    x(n) = x(n - 1) + y1
                ElseIf n = 2 Or n = 3 Or n = 7 Or n = 8 Then
                    x(n) = x(n - 1) + y3 + y5
                ElseIf n = 5 Then
                    x(n) = x(n - 1) + y4
                ElseIf n = 6 Then
                    x(n) = x(n - 1) + y2
                ElseIf n = 9 Then '#### druk ####
                    x(n) = x(n - 1) + y6 + 2
                End If
            Next n
        End If
        ramka = 20
        drukujLogo(x0 + 2, y0 - 5, graph) '#######################################
        ' In search mode the conditions from cboWarunki are listed at the right, 16 points per
        ' line, below their caption.
        If horoskop = "osoby" And SelNum = 0 Then
            graph.DrawString("S P I S   T E M A T Y C Z N Y   " + UCase(frmOsoby.cboSpisy.Text), fon16, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 28))
        ElseIf horoskop = "osoby" And SelNum > 0 Then
            graph.DrawString("WYSZUKANE REKORDY SPISU " + UCase(spisDruk), fon16, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 28))
            graph.DrawString(UCase(frmOsoby.cboWarunki.Text), fon9, New SolidBrush(Color.Black), New PointF(x0 + 800, y0 - 24))
            For j As Int16 = 1 To frmOsoby.cboWarunki.Items.Count
                graph.DrawString(frmOsoby.cboWarunki.Items(j - 1), fon9, New SolidBrush(Color.Black), New PointF(x0 + 800, y0 - 24 + 16 * j))
            Next j
            ' y0 is pushed down by one line per condition so the table starts below them. This
            ' also raises the page-break test, so fewer rows fit on a search-result page.
            y0 = y0 + 16 * frmOsoby.cboWarunki.Items.Count
        ElseIf horoskop = "bazy" Then
            graph.DrawString("S P I S   T E M A T Y C Z N Y   S K R Ó C O N Y   " + UCase(wyraz), fon16, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 28))
        End If
        For wiersz As Int16 = wierszPocz To wiersznum
            If wiersz - wierszPocz = 0 Then
                ' CShort(True) is -1 in Visual Basic, so this loop covers 24 columns for osoby and
                ' 24 - 15 = 9 for bazy, matching the edges computed above.
                For k As Int16 = 1 To 24 + 15 * CShort(horoskop = "bazy")
                    graph.DrawRectangle(Pens.Black, x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka)
                    If horoskop = "osoby" Then
                        graph.DrawString(frmOsoby.dgvOsoby.Columns(k - 1).HeaderText, fon7, Brushes.Black, New Rectangle(x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka), strings)
                    ElseIf horoskop = "bazy" And frmBazy.optSpisA.Checked Then
                        graph.DrawString(frmBazy.dgvSpisA.Columns(k - 1).HeaderText, fon7, Brushes.Black, New Rectangle(x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka), strings)
                    ElseIf horoskop = "bazy" And frmBazy.optSpisB.Checked Then
                        graph.DrawString(frmBazy.dgvSpisB.Columns(k - 1).HeaderText, fon7, Brushes.Black, New Rectangle(x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka), strings)
                    End If
                Next k
            Else
                For k As Int16 = 1 To 24 + 15 * CShort(horoskop = "bazy")
                    graph.DrawRectangle(Pens.Black, x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka)
                    If horoskop = "osoby" Then
                        ' Slot wiersz reads grid row wiersz - 1, one behind, because the first
                        ' slot on the page holds the header.
                        graph.DrawString(frmOsoby.dgvOsoby.Rows(wiersz - 1).Cells(k - 1).Value.ToString(), fon7, Brushes.Black, New Rectangle(x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka), strings)
                    ElseIf horoskop = "bazy" And frmBazy.optSpisA.Checked Then
                        graph.DrawString(frmBazy.dgvSpisA.Rows(wiersz - 1).Cells(k - 1).Value.ToString(), fon7, Brushes.Black, New Rectangle(x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka), strings)
                    ElseIf horoskop = "bazy" And frmBazy.optSpisB.Checked Then
                        graph.DrawString(frmBazy.dgvSpisB.Rows(wiersz - 1).Cells(k - 1).Value.ToString(), fon7, Brushes.Black, New Rectangle(x(k - 1), y0 + ramka * (wiersz - wierszPocz), x(k) - x(k - 1), ramka), strings)
                    End If
                Next k
            End If
            ' wydruk records whether this call ended with a page break; the code after the loop
            ' uses it to decide how to finish the page.
            wydruk = False
            ' The same CShort rule gives a bottom limit of 750 for osoby and 750 + 350 = 1100 for
            ' bazy. With y0 = 40 and 20-point rows, osoby breaks at row offset 36 (760 > 750) and
            ' bazy at offset 54 (1120 > 1100).
            If y0 + ramka * (wiersz - wierszPocz) > 750 - 350 * CShort(horoskop = "bazy") Then
                nrStrony = nrStrony + 1
                If horoskop = "osoby" Then
                    graph.DrawString("Strona " + nrStrony.ToString(), fon7, New SolidBrush(Color.Black), New PointF(1100, 20))
                ElseIf horoskop = "bazy" Then
                    graph.DrawString("Strona " + nrStrony.ToString(), fon6, New SolidBrush(Color.Black), New PointF(745, 20))
                End If
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (wiersz - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' The breaking row is already drawn on this page. Setting wierszPocz to it makes
                ' the next page put its header in that slot and continue with the following grid
                ' row, so no row is repeated or skipped.
                wierszPocz = wiersz
                Exit For
            Else
                ' This is cleared on every row that fits, so only a break leaves the job
                ' continuing.
                epri.HasMorePages = False
            End If
            ' ij keeps the last row drawn without a break; the final footer is placed under it.
            ij = wiersz
        Next wiersz
        ' Once an earlier page break has made nrStrony greater than zero, the last page also gets
        ' a number. A job that fits on one page gets only the copy line and no page number.
        If nrStrony > 0 And Not wydruk Then '# PRAWIDŁOWY, prawie OK. #
            nrStrony = nrStrony + 1
            If horoskop = "osoby" Then
                graph.DrawString("Strona " + nrStrony.ToString(), fon7, New SolidBrush(Color.Black), New PointF(1100, 20))
            ElseIf horoskop = "bazy" Then
                graph.DrawString("Strona " + nrStrony.ToString(), fon6, New SolidBrush(Color.Black), New PointF(745, 20))
            End If
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
        ElseIf Not wydruk Then  '### druk ###
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub
    '##############################################################################
    Private Sub retroPlanet(ByVal graph As Graphics, ByVal epri As Printing.PrintPageEventArgs)
        '##### ZESTAWIENIE RETROGRADACJI ZIEM i RSN W JEDNEJ TABELI (17 kolumn) ####
        Dim x(32) As Integer

        ' Prints one page of the retrograde table from dgvTabela2. The local x holds the cell
        ' edges, so the x array that spisy uses is left untouched. Rows are zero-based here, and
        ' no header row is repeated.
        x0 = 20 '#### druk ####
        y0 = 50 'druk
        ramka = 20
        y1 = 80
        y3 = 40
        y4 = 20
        ' The layout is a 40-wide first box at x0 = 20, an 80-wide label box at x1 = 60, then
        ' 20-wide cells starting at x(1) = 140, so x(32) = 760.
        x1 = x0 + y3
        graph.DrawString(frmAspektyG.lblAspekt.Text, fon11, Brushes.Black, New PointF(56, 15))
        graph.DrawString(frmAspektyG.lblOsobaA.Text, fon11, Brushes.Black, New PointF(560, 15))

        drukujLogo(x0, y0 - 12, graph) '############################################### 
        ' When ved is set, the two ayanamsa labels are printed under the title.
        If ved = True Then
            graph.DrawString(frmAspektyG.lblAyanamsa.Text(), fon7, Brushes.Black, New PointF(60, 29))
            graph.DrawString(frmAspektyG.lblAya.Text, fon7, Brushes.Black, New PointF(60, 38))
        End If
        x(1) = x1 + y1
        For n As Int16 = 2 To 32
            x(n) = x(n - 1) + y4
        Next n
        ' The loop ends at wiersznum - 1 because grid rows are counted from zero here, unlike the
        ' one-based slots in spisy.
        For wiersz As Int16 = wierszPocz To wiersznum - 1
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (wiersz - wierszPocz), y3, ramka)
            wyraz = frmAspektyG.dgvTabela2.Rows(wiersz).Cells(1).Value
            ' Visual Basic string comparison treats Nothing and the empty string alike, so a null
            ' cell also takes this branch. Such rows increment m and call verdat, print column 0
            ' in the first box, and get no cell colours.
            If wyraz = vbNullString Then
                m = m + 1
                verdat()
                graph.DrawString(frmAspektyG.dgvTabela2.Rows(wiersz).Cells(0).Value.ToString(), fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (wiersz - wierszPocz), y3, ramka), strings)
                ' Grid column i + 1 goes into cell box x(i), because columns 0 and 1 fill the
                ' first two boxes; wd sets how many cells a row has.
                For i As Int16 = 1 To wd
                    graph.DrawString(frmAspektyG.dgvTabela2.Rows(wiersz).Cells(i + 1).Value.ToString(), fon8, Brushes.Black, New Rectangle(x(i), y0 + ramka * (wiersz - wierszPocz), y4, ramka), strings)
                Next
            Else
                graph.DrawString(frmAspektyG.dgvTabela2.Rows(wiersz).Cells(1).Value.ToString(), fon78, Brushes.Black, New Rectangle(x1, y0 + ramka * (wiersz - wierszPocz), y1, ramka), strings)
                For i As Int16 = 1 To wd
                    ' Unless monochrome printing is chosen, each cell is filled with the grid
                    ' cell's background colour before its text is drawn, so the text stays on top.
                    If wydruk_mono = False Then    ' BARWA KOMÓREK
                        barwa = frmAspektyG.dgvTabela2.Rows(wiersz).Cells(i + 1).Style.BackColor
                        Using pedzel As New SolidBrush(barwa)
                            graph.FillRectangle(pedzel, New Rectangle(x(i), y0 + ramka * (wiersz - wierszPocz), y4, ramka))
                        End Using

                    End If
                    graph.DrawString(frmAspektyG.dgvTabela2.Rows(wiersz).Cells(i + 1).Value.ToString(), fon8, Brushes.Black, New Rectangle(x(i), y0 + ramka * (wiersz - wierszPocz), y4, ramka), strings)
                Next
            End If
            ' Borders are drawn after the fills so the coloured cells do not cover the lines.
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (wiersz - wierszPocz), y3, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (wiersz - wierszPocz), y1, ramka)
            For i As Int16 = 1 To wd
                graph.DrawRectangle(Pens.Black, x(i), y0 + ramka * (wiersz - wierszPocz), y4, ramka)
            Next
            '#### Przejście na nową stronę ####
            wydruk = False
            ' With y0 = 50 and 20-point rows the break comes at row offset 53 (1110 > 1100), so a
            ' full page holds 54 rows.
            If (y0 + ramka * (wiersz - wierszPocz)) > 1100 Then
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " + nrStrony.ToString(), fon7, New SolidBrush(Color.Black), New PointF(740, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (wiersz - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' This uses wiersz + 1, not wiersz as in spisy, because no header slot is
                ' repeated; the next page starts with the first undrawn row.
                wierszPocz = wiersz + 1
                Exit For
            Else
                epri.HasMorePages = False
            End If
            ij = wiersz
        Next wiersz
        ' The page is finished as in spisy: it gets a number only when an earlier page break
        ' happened.
        If nrStrony > 0 And Not wydruk Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " + nrStrony.ToString(), fon7, New SolidBrush(Color.Black), New PointF(740, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
        ElseIf Not wydruk Then '### druk ###
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub
End Class
