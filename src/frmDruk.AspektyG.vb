' Prints the tables shown on frmAspektyG onto a page handed over by a PrintPage event, in one of
' three layouts picked by bw. Each call draws the title area, then one page of grid rows starting
' at wierszPocz, until the rows run out or the page fills. State that must survive between page
' calls is kept in shared form fields: wierszPocz (where the next page resumes), nrStrony (pages
' numbered so far), ij (last row drawn) and wydruk (whether this page ended on a break). When a
' page is full, HasMorePages is set to True so the print engine raises the event again. Each of
' the three layout branches repeats the same page-break and footer logic.
Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one printed page. graph is the page surface and epri is used only to report whether
    ''' another page follows. Column positions go into the shared array x and are rebuilt on every
    ''' call, so nothing from the previous page's layout carries over.
    ''' </summary>
    Private Sub aspektyG(graph As Graphics, epri As System.Drawing.Printing.PrintPageEventArgs)
        ' b is the absolute row index, counted from wierszPocz; c walks the grid columns of a row;
        ' a fills the x positions.
        Dim a, b, c As Short
        ' Holds one cell's background colour in the monochrome path, where it only decides whether
        ' the cell gets text.
        Dim e As Color
        ' The page origin is (20, 50). ramka is the height of every row, 20 units.
        x0 = 20 : y0 = 50 : ramka = 20
        ' Sets the width of the second column. CInt(True) is -1 in VB, so Math.Abs turns each
        ' comparison into 1 or 0. This gives 80 for bw "2" and 60 for the other layouts.
        y1 = 80 - 20 * Math.Abs(CInt(bw <> "2"))
        ' Sets the width of the first column: 30 for bw "3" and 40 otherwise.
        y3 = 40 - 10 * Math.Abs(CInt(bw = "3"))
        ' Sets the width of each grid cell. bw "1" gives 20 - 6 = 14, bw "2" gives 20, and bw "3"
        ' gives 20 + 634 = 654, so that one wide third column fills the rest of the line.
        y4 = 20 - 6 * Math.Abs(CInt(bw = "1")) + 634 * Math.Abs(CInt(bw = "3"))
        ' Sets the left edge of the second column: 20 + 40 = 60 for bw "1" and "2", and 20 + 30 =
        ' 50 for bw "3".
        x1 = x0 + y3
        ' Sets the left edge of the first grid cell. For bw "1" this is 60 + 60 = 120.
        x(1) = x1 + y1
        ' The title line is printed on every page, not only the first.
        graph.DrawString(frmAspektyG.lblAspekt.Text, fon11, Brushes.Black, New Point(56, 15))
        ' Only the house layout prints these two extra title labels.
        If horoskop = "domyGraficzne" Then
            graph.DrawString(frmAspektyG.lblPlanety.Text, fon71, Brushes.Black, New Point(290, 16))
            graph.DrawString(frmAspektyG.lblDomy.Text, fon11, Brushes.Black, New Point(390, 15))
        End If
        graph.DrawString(frmAspektyG.lblOsobaA.Text, fon11, Brushes.Black, New Point(560, 15))
        ' The logo sits 12 units above the table origin, at (20, 38).
        drukujLogo(x0, y0 - 12, graph) 'nagłówek

        ' The two extra labels print only when ved is set and the aspect layout is active.
        If ved And horoskop = "aspektyGraficzne" Then
            graph.DrawString(frmAspektyG.lblAyanamsa.Text, fon7, Brushes.Black, New Point(60, 29))
            graph.DrawString(frmAspektyG.lblAya.Text, fon7, Brushes.Black, New Point(60, 38))
        End If
        ' The twelve group labels are spaced 56 apart, which is four cells of width 14. Each label
        ' therefore sits over a block of four grid columns, starting at x(1) = 120.
        If bw = "1" Then 'widok poziomy
            graph.DrawString(frmAspektyG.lbl1.Text, fon8N, Brushes.Black, New Point(120, 36))
            graph.DrawString(frmAspektyG.lbl2.Text, fon8N, Brushes.Black, New Point(176, 36))
            graph.DrawString(frmAspektyG.lbl3.Text, fon8N, Brushes.Black, New Point(232, 36))
            graph.DrawString(frmAspektyG.lbl4.Text, fon8N, Brushes.Black, New Point(288, 36))
            graph.DrawString(frmAspektyG.lbl5.Text, fon8N, Brushes.Black, New Point(344, 36))
            graph.DrawString(frmAspektyG.lbl6.Text, fon8N, Brushes.Black, New Point(400, 36))
            graph.DrawString(frmAspektyG.lbl7.Text, fon8N, Brushes.Black, New Point(456, 36))
            graph.DrawString(frmAspektyG.lbl8.Text, fon8N, Brushes.Black, New Point(512, 36))
            graph.DrawString(frmAspektyG.lbl9.Text, fon8N, Brushes.Black, New Point(568, 36))
            graph.DrawString(frmAspektyG.lbl10.Text, fon8N, Brushes.Black, New Point(624, 36))
            graph.DrawString(frmAspektyG.lbl11.Text, fon8N, Brushes.Black, New Point(680, 36))
            graph.DrawString(frmAspektyG.lbl12.Text, fon8N, Brushes.Black, New Point(736, 36))
            ' Each next column starts one cell width further on. x(49) = 120 + 48 * 14 = 792, so
            ' the last cell ends at 806.
            For a = 2 To 49
                x(a) = x(a - 1) + y4
            Next
            ' The row's slot on the page is b - wierszPocz. Slot 0 holds the column headers, and
            ' each later slot is 20 units further down.
            For b = wierszPocz To wiersznum
                'komórki
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (b - wierszPocz), y3, ramka) 'kom.10
                ' The first slot of every page carries the headers, so each continuation page
                ' repeats them.
                If (b - wierszPocz) = 0 Then 'nagłówki  
                    ' Grid columns 9 and 10 label the two leading columns. Columns 11 to 59 map in
                    ' order onto cells x(1) to x(49).
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn9.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0, y3, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn10.HeaderText, fon8, Brushes.Black, New Rectangle(x1, y0, y1, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn11.HeaderText, fon7N, Brushes.Black, New Rectangle(x(1), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn12.HeaderText, fon7N, Brushes.Black, New Rectangle(x(2), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn13.HeaderText, fon7N, Brushes.Black, New Rectangle(x(3), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn14.HeaderText, fon7N, Brushes.Black, New Rectangle(x(4), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn15.HeaderText, fon7N, Brushes.Black, New Rectangle(x(5), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn16.HeaderText, fon7N, Brushes.Black, New Rectangle(x(6), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn17.HeaderText, fon7N, Brushes.Black, New Rectangle(x(7), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn18.HeaderText, fon7N, Brushes.Black, New Rectangle(x(8), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn19.HeaderText, fon7N, Brushes.Black, New Rectangle(x(9), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn20.HeaderText, fon7N, Brushes.Black, New Rectangle(x(10), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn21.HeaderText, fon7N, Brushes.Black, New Rectangle(x(11), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn22.HeaderText, fon7N, Brushes.Black, New Rectangle(x(12), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn23.HeaderText, fon7N, Brushes.Black, New Rectangle(x(13), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn24.HeaderText, fon7N, Brushes.Black, New Rectangle(x(14), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn25.HeaderText, fon7N, Brushes.Black, New Rectangle(x(15), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn26.HeaderText, fon7N, Brushes.Black, New Rectangle(x(16), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn27.HeaderText, fon7N, Brushes.Black, New Rectangle(x(17), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn28.HeaderText, fon7N, Brushes.Black, New Rectangle(x(18), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn29.HeaderText, fon7N, Brushes.Black, New Rectangle(x(19), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn30.HeaderText, fon7N, Brushes.Black, New Rectangle(x(20), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn31.HeaderText, fon7N, Brushes.Black, New Rectangle(x(21), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn32.HeaderText, fon7N, Brushes.Black, New Rectangle(x(22), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn33.HeaderText, fon7N, Brushes.Black, New Rectangle(x(23), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn34.HeaderText, fon7N, Brushes.Black, New Rectangle(x(24), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn35.HeaderText, fon7N, Brushes.Black, New Rectangle(x(25), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn36.HeaderText, fon7N, Brushes.Black, New Rectangle(x(26), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn37.HeaderText, fon7N, Brushes.Black, New Rectangle(x(27), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn38.HeaderText, fon7N, Brushes.Black, New Rectangle(x(28), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn39.HeaderText, fon7N, Brushes.Black, New Rectangle(x(29), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn40.HeaderText, fon7N, Brushes.Black, New Rectangle(x(30), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn41.HeaderText, fon7N, Brushes.Black, New Rectangle(x(31), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn42.HeaderText, fon7N, Brushes.Black, New Rectangle(x(32), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn43.HeaderText, fon7N, Brushes.Black, New Rectangle(x(33), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn44.HeaderText, fon7N, Brushes.Black, New Rectangle(x(34), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn45.HeaderText, fon7N, Brushes.Black, New Rectangle(x(35), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn46.HeaderText, fon7N, Brushes.Black, New Rectangle(x(36), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn47.HeaderText, fon7N, Brushes.Black, New Rectangle(x(37), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn48.HeaderText, fon7N, Brushes.Black, New Rectangle(x(38), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn49.HeaderText, fon7N, Brushes.Black, New Rectangle(x(39), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn50.HeaderText, fon7N, Brushes.Black, New Rectangle(x(40), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn51.HeaderText, fon7N, Brushes.Black, New Rectangle(x(41), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn52.HeaderText, fon7N, Brushes.Black, New Rectangle(x(42), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn53.HeaderText, fon7N, Brushes.Black, New Rectangle(x(43), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn54.HeaderText, fon7N, Brushes.Black, New Rectangle(x(44), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn55.HeaderText, fon7N, Brushes.Black, New Rectangle(x(45), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn56.HeaderText, fon7N, Brushes.Black, New Rectangle(x(46), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn57.HeaderText, fon7N, Brushes.Black, New Rectangle(x(47), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn58.HeaderText, fon7N, Brushes.Black, New Rectangle(x(48), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn59.HeaderText, fon7N, Brushes.Black, New Rectangle(x(49), y0, y4, ramka), strings)
                Else
                    ' In the house layout in colour, the row's own background is copied onto the
                    ' two leading cells. barwa keeps this value into the cell loop below.
                    If horoskop = "domyGraficzne" And Not wydruk_mono Then 'tło planety lub domu
                        barwa = frmAspektyG.dgvTabela1.Rows(b - 1).DefaultCellStyle.BackColor
                        graph.FillRectangle(New SolidBrush(barwa), New Rectangle(x0, y0 + ramka * (b - wierszPocz), y3, ramka))
                        graph.FillRectangle(New SolidBrush(barwa), New Rectangle(x1, y0 + ramka * (b - wierszPocz), y1, ramka))
                    End If
                    ' Slot index b prints grid row b - 1. The index equal to wierszPocz is taken
                    ' by the header, so it never prints data on that page.
                    graph.DrawString(frmAspektyG.dgvTabela1.Rows(b - 1).Cells(0).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (b - wierszPocz), y3, ramka), strings)
                    graph.DrawString(frmAspektyG.dgvTabela1.Rows(b - 1).Cells(1).Value.ToString, fon78, Brushes.Black, New Rectangle(x1, y0 + ramka * (b - wierszPocz), y1, ramka), strings)
                    ' The colour path fills every cell. The monochrome path below only writes
                    ' text.
                    If Not wydruk_mono Then
                        For c = 1 To 49
                            ' Only the aspect layout reads a colour per cell. In the house layout
                            ' barwa still holds the row colour, so the whole row is painted one
                            ' colour.
                            If horoskop = "aspektyGraficzne" Then
                                barwa = frmAspektyG.dgvTabela1.Rows(b - 1).Cells(c + 1).Style.BackColor
                            End If
                            ' The brush is created per cell and disposed right after filling it.
                            Using pedzelKomorki As New SolidBrush(barwa)
                                graph.FillRectangle(pedzelKomorki, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka))
                            End Using
                            ' Text is written only when orby is set or the house layout is active,
                            ' and only for cells whose colour Name is not "0". Cells without a set
                            ' colour stay blank.
                            If (orby Or horoskop = "domyGraficzne") And barwa.Name <> "0" Then 'wpisek
                                ' The match is by Name, so only the named colours Red and Green
                                ' get white text for contrast. A colour built from ARGB numbers
                                ' has a hex name and gets black text.
                                If barwa.Name = "Red" Or barwa.Name = "Green" Then
                                    graph.DrawString(frmAspektyG.dgvTabela1.Rows(b - 1).Cells(c + 1).Value.ToString, fon7N, Brushes.White, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka), strings)
                                Else
                                    graph.DrawString(frmAspektyG.dgvTabela1.Rows(b - 1).Cells(c + 1).Value.ToString, fon7N, Brushes.Black, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka), strings)
                                End If
                            End If
                        Next
                    Else 'wydrk monochromatyczny
                        ' With no fills, text alone marks the cells. Without orby in the aspect
                        ' layout, the grid area of the row stays empty.
                        If orby Or horoskop = "domyGraficzne" Then 'wpisek
                            For c = 1 To 49
                                e = frmAspektyG.dgvTabela1.Rows(b - 1).Cells(c + 1).Style.BackColor
                                ' And binds tighter than Or in VB. In the aspect layout only
                                ' coloured cells are written, while in the house layout every cell
                                ' is written.
                                If (orby And e.Name <> "0" Or horoskop = "domyGraficzne") Then
                                    graph.DrawString(frmAspektyG.dgvTabela1.Rows(b - 1).Cells(c + 1).Value.ToString, fon7N, Brushes.Black, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka), strings)
                                End If
                            Next
                        End If
                    End If
                End If
                'kreski
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (b - wierszPocz), y3, ramka) '... linia
                ' The borders are drawn after the fills so the lines stay visible over the
                ' coloured backgrounds.
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (b - wierszPocz), y1, ramka)
                For c = 1 To 49
                    graph.DrawRectangle(Pens.Black, x(c), y0 + ramka * (b - wierszPocz), y4, ramka)
                Next
                ' wydruk is cleared on every row. After the loop it is True only if the loop left
                ' through the page break.
                wydruk = False
                ' A break happens once the row's top edge passes 1100. With 20-unit rows from 50,
                ' slot 53 lies at 1110, so a page holds the header plus 53 data rows, ending at
                ' 1130.
                If y0 + ramka * (b - wierszPocz) > 1100 Then 'wydruk kolejnej strony
                    nrStrony += 1
                    graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15)) 'nr strony 
                    ' The footer text goes 3 units below the bottom edge of the last drawn row.
                    graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (b - wierszPocz) + ramka + 3)) 'prawa autorskie
                    ' True makes the print engine call the PrintPage handler again for the next
                    ' page.
                    epri.HasMorePages = True
                    wydruk = True
                    ' The next page resumes at b. Since index wierszPocz becomes the header slot
                    ' there, row b is not printed twice, and data continues from grid row b.
                    wierszPocz = b
                    Exit For
                Else
                    ' This is reset on every row that fits, so it stays False if the loop reaches
                    ' wiersznum.
                    epri.HasMorePages = False
                    ' ij records the last row drawn, which positions the footer once the loop ends
                    ' normally.
                    ij = b
                End If
            Next
            ' This is the last page of a job that already broke at least once. It gets a page
            ' number like the earlier pages, and printing stops. Example: after two breaks
            ' nrStrony is 2, so this page is labelled 3.
            If nrStrony > 0 And Not wydruk = True Then 'koniecc
                nrStrony += 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15)) 'nr strony 
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3)) 'prawa autorskie
                epri.HasMorePages = False
                Exit Sub
            End If
            ' A job that fits on one page never increments nrStrony, so it prints only the footer
            ' text and no page number.
            If Not wydruk = True Then
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3)) 'prawa autorskie
            End If

        ElseIf bw = "2" Then 'widok pionowy
            ' x(1) is set again here (60 + 80 = 140). With 20-unit cells, x(31) = 740, so the last
            ' cell ends at 760.
            x(1) = x1 + y1
            For a = 2 To 31
                x(a) = x(a - 1) + y4
            Next
            ' Uses the same slot and page-break scheme as the horizontal layout, but reads
            ' dgvTabela2 and has at most wd grid columns.
            For b = wierszPocz To wiersznum
                'komórki
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (b - wierszPocz), y3, ramka) 'kom.10
                ' Headers Column0 to Column27 always print over x(1) to x(28). The last three
                ' print only when wd reaches 29, 30 or 31.
                If (b - wierszPocz) = 0 Then 'nagłówki  
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn7.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0, y3, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn8.HeaderText, fon8, Brushes.Black, New Rectangle(x1, y0, y1, ramka), strings)
                    graph.DrawString(frmAspektyG.Column0.HeaderText, fon8, Brushes.Black, New Rectangle(x(1), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column1.HeaderText, fon8, Brushes.Black, New Rectangle(x(2), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column2.HeaderText, fon8, Brushes.Black, New Rectangle(x(3), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column3.HeaderText, fon8, Brushes.Black, New Rectangle(x(4), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column4.HeaderText, fon8, Brushes.Black, New Rectangle(x(5), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column5.HeaderText, fon8, Brushes.Black, New Rectangle(x(6), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column6.HeaderText, fon8, Brushes.Black, New Rectangle(x(7), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column7.HeaderText, fon8, Brushes.Black, New Rectangle(x(8), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column8.HeaderText, fon8, Brushes.Black, New Rectangle(x(9), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column9.HeaderText, fon8, Brushes.Black, New Rectangle(x(10), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column10.HeaderText, fon8, Brushes.Black, New Rectangle(x(11), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column11.HeaderText, fon8, Brushes.Black, New Rectangle(x(12), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column12.HeaderText, fon8, Brushes.Black, New Rectangle(x(13), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column13.HeaderText, fon8, Brushes.Black, New Rectangle(x(14), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column14.HeaderText, fon8, Brushes.Black, New Rectangle(x(15), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column15.HeaderText, fon8, Brushes.Black, New Rectangle(x(16), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column16.HeaderText, fon8, Brushes.Black, New Rectangle(x(17), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column17.HeaderText, fon8, Brushes.Black, New Rectangle(x(18), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column18.HeaderText, fon8, Brushes.Black, New Rectangle(x(19), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column19.HeaderText, fon8, Brushes.Black, New Rectangle(x(20), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column20.HeaderText, fon8, Brushes.Black, New Rectangle(x(21), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column21.HeaderText, fon8, Brushes.Black, New Rectangle(x(22), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column22.HeaderText, fon8, Brushes.Black, New Rectangle(x(23), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column23.HeaderText, fon8, Brushes.Black, New Rectangle(x(24), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column24.HeaderText, fon8, Brushes.Black, New Rectangle(x(25), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column25.HeaderText, fon8, Brushes.Black, New Rectangle(x(26), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column26.HeaderText, fon8, Brushes.Black, New Rectangle(x(27), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyG.Column27.HeaderText, fon8, Brushes.Black, New Rectangle(x(28), y0, y4, ramka), strings)
                    If wd > 28 Then
                        graph.DrawString(frmAspektyG.Column28.HeaderText, fon8, Brushes.Black, New Rectangle(x(29), y0, y4, ramka), strings)
                    End If
                    If wd > 29 Then
                        graph.DrawString(frmAspektyG.Column29.HeaderText, fon8, Brushes.Black, New Rectangle(x(30), y0, y4, ramka), strings)
                    End If
                    If wd > 30 Then
                        graph.DrawString(frmAspektyG.Column30.HeaderText, fon8, Brushes.Black, New Rectangle(x(31), y0, y4, ramka), strings)
                    End If
                Else
                    ' y and m are shared fields, and both are set just before verdat() runs.
                    y = yp
                    ' This gives the ceiling of b / 5. For b = 7, Int(1.4) = 1 and 7 Mod 5 = 2 > 0
                    ' adds 1, giving m = 2. For b = 10 it gives 2 + 0 = 2.
                    m = Int(b / 5) + Math.Abs(CInt((b Mod 5) > 0))
                    verdat()
                    If horoskop = "domyGraficzne" And Not wydruk_mono Then 'tło planety lub domu
                        barwa = frmAspektyG.dgvTabela2.Rows(b - 1).DefaultCellStyle.BackColor
                        graph.FillRectangle(New SolidBrush(barwa), New Rectangle(x0, y0 + ramka * (b - wierszPocz), y3, ramka))
                        graph.FillRectangle(New SolidBrush(barwa), New Rectangle(x1, y0 + ramka * (b - wierszPocz), y1, ramka))
                    End If
                    graph.DrawString(frmAspektyG.dgvTabela2.Rows(b - 1).Cells(0).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (b - wierszPocz), y3, ramka), strings)
                    graph.DrawString(frmAspektyG.dgvTabela2.Rows(b - 1).Cells(1).Value.ToString, fon78, Brushes.Black, New Rectangle(x1, y0 + ramka * (b - wierszPocz), y1, ramka), strings)
                    If Not wydruk_mono Then
                        ' Only wd cells are filled, so columns beyond wd keep no fill, text or
                        ' border even though x holds 31 positions.
                        For c = 1 To wd
                            If horoskop = "aspektyGraficzne" Then
                                barwa = frmAspektyG.dgvTabela2.Rows(b - 1).Cells(c + 1).Style.BackColor
                            End If
                            Using pedzelKomorki As New SolidBrush(barwa)
                                graph.FillRectangle(pedzelKomorki, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka))
                            End Using
                            ' Unlike the horizontal layout, text here is always black, whatever
                            ' the cell colour.
                            If (orby Or horoskop = "domyGraficzne") And barwa.Name <> "0" Then 'wpisek
                                graph.DrawString(frmAspektyG.dgvTabela2.Rows(b - 1).Cells(c + 1).Value.ToString, fon8, Brushes.Black, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka), strings)
                            End If
                        Next
                    Else 'wydrk monochromatyczny
                        If orby Or horoskop = "domyGraficzne" Then 'wpisek
                            For c = 1 To wd
                                e = frmAspektyG.dgvTabela2.Rows(b - 1).Cells(c + 1).Style.BackColor
                                ' The same precedence applies as in the horizontal monochrome
                                ' path: coloured cells when orby is set, or every cell in the
                                ' house layout.
                                If (orby And e.Name <> "0" Or horoskop = "domyGraficzne") Then
                                    graph.DrawString(frmAspektyG.dgvTabela2.Rows(b - 1).Cells(c + 1).Value.ToString, fon8, Brushes.Black, New Rectangle(x(c), y0 + ramka * (b - wierszPocz), y4, ramka), strings)
                                End If
                            Next
                        End If
                    End If
                End If
                'kreski
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (b - wierszPocz), y3, ramka) '... linia
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (b - wierszPocz), y1, ramka)
                ' Borders are drawn only up to wd, matching the filled cells.
                For c = 1 To wd
                    graph.DrawRectangle(Pens.Black, x(c), y0 + ramka * (b - wierszPocz), y4, ramka)
                Next
                wydruk = False
                ' This uses the same break rule as the horizontal layout: 53 data rows after the
                ' header, then continue at b.
                If y0 + ramka * (b - wierszPocz) > 1100 Then 'wydruk kolejnej strony
                    nrStrony += 1
                    graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15)) 'nr strony 
                    graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (b - wierszPocz) + ramka + 3)) 'prawa autorskie
                    epri.HasMorePages = True
                    wydruk = True
                    wierszPocz = b
                    Exit For
                Else
                    epri.HasMorePages = False
                    ij = b
                End If
            Next
            ' This ends a multi-page job just as the horizontal layout does: it prints the final
            ' page number and footer, then stops paging.
            If nrStrony > 0 And Not wydruk = True Then 'koniecc
                nrStrony += 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15)) 'nr strony 
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3)) 'prawa autorskie
                epri.HasMorePages = False
                Exit Sub
            End If
            ' For a single-page job only the footer is printed.
            If Not wydruk = True Then
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3)) 'prawa autorskie
            End If

        ElseIf bw = "3" Then 'widok okresowy
            ' The third column starts at 50 + 60 = 110 and, with width 654, ends at 764.
            x2 = x1 + y1
            ' The three year labels are printed at fixed x positions above the table on every
            ' page.
            graph.DrawString(frmAspektyG.lblRok1.Text, fon27B, Brushes.Black, New Point(110, 36))
            graph.DrawString(frmAspektyG.lblRok2.Text, fon27B, Brushes.Black, New Point(324, 36))
            graph.DrawString(frmAspektyG.lblRok3.Text, fon27B, Brushes.Black, New Point(540, 36))
            For b = wierszPocz To wiersznum
                'komórki
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (b - wierszPocz), y3, ramka) 'komórka planeta aspekt 
                ' In this layout the header slot has just three headers. The third uses strings1
                ' instead of strings.
                If (b - wierszPocz) = 0 Then 'nagłówki  
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn1.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0, y3, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn2.HeaderText, fon8, Brushes.Black, New Rectangle(x1, y0, y1, ramka), strings)
                    graph.DrawString(frmAspektyG.DataGridViewTextBoxColumn3.HeaderText, fon27B, Brushes.Black, New Rectangle(x2, y0, y4, ramka), strings1)
                Else
                    ' Unlike the grid layouts, the colour fill here does not depend on horoskop.
                    If Not wydruk_mono Then 'tło planety lub domu
                        barwa = frmAspektyG.dgvTabela3.Rows(b - 1).DefaultCellStyle.BackColor
                        ' The row colour is matched against three exact ARGB values. (255, 255,
                        ' 128) gets a brush of that same colour, while the other two map to the
                        ' library colours LightGreen and LightSalmon.
                        If barwa = Color.FromArgb(255, 255, 128) Then
                            kolorek(0) = New SolidBrush(Color.FromArgb(255, 255, 128)) 'jasny żółty
                        ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                            kolorek(0) = Brushes.LightGreen 'jasny zielony
                        ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                            kolorek(0) = Brushes.LightSalmon 'jasny czerwony
                        Else
                            ' Any colour other than the three matched values prints as white.
                            kolorek(0) = Brushes.White 'szcz.ne kolor
                        End If
                        graph.FillRectangle(kolorek(0), New Rectangle(x0, y0 + ramka * (b - wierszPocz), y3, ramka)) 'tło komórki planeta aspekt 
                        graph.FillRectangle(kolorek(0), New Rectangle(x1, y0 + ramka * (b - wierszPocz), y1, ramka)) 'tło komórki data
                        ' All three cells share one fill, so the whole line shows a single colour
                        ' band.
                        graph.FillRectangle(kolorek(0), New Rectangle(x2, y0 + ramka * (b - wierszPocz), y4, ramka)) 'tło komórki wiek
                    End If
                    graph.DrawString(frmAspektyG.dgvTabela3.Rows(b - 1).Cells(0).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (b - wierszPocz), y3, ramka), strings)
                    graph.DrawString(frmAspektyG.dgvTabela3.Rows(b - 1).Cells(1).Value.ToString, fon78, Brushes.Black, New Rectangle(x1, y0 + ramka * (b - wierszPocz), y1, ramka), strings)
                    ' The third cell uses the same large font and strings1 as its header.
                    graph.DrawString(frmAspektyG.dgvTabela3.Rows(b - 1).Cells(2).Value.ToString, fon27B, Brushes.Black, New Rectangle(x2, y0 + ramka * (b - wierszPocz), y4, ramka), strings1)
                End If
                'kreski
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (b - wierszPocz), y3, ramka) '... linia
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (b - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (b - wierszPocz), y4, ramka)
                wydruk = False
                ' This uses the same break threshold and resume rule as the other two layouts.
                If y0 + ramka * (b - wierszPocz) > 1100 Then 'wydruk kolejnej strony
                    nrStrony += 1
                    graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15)) 'nr strony 
                    graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (b - wierszPocz) + ramka + 3)) 'prawa autorskie
                    epri.HasMorePages = True
                    wydruk = True
                    wierszPocz = b
                    Exit For
                Else
                    epri.HasMorePages = False
                    ij = b
                End If
            Next
            ' This ends a multi-page job just as the other two layouts do.
            If nrStrony > 0 And Not wydruk = True Then 'koniecc
                nrStrony += 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15)) 'nr strony 
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3)) 'prawa autorskie
                epri.HasMorePages = False
                Exit Sub
            End If
            ' For a single-page job only the footer text is printed, below the last row.
            If Not wydruk = True Then
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3)) 'prawa autorskie
            End If
        End If

    End Sub

End Class
