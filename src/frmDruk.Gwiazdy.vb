' Prints two ruled tables onto a print page, one per method: gwiazdy135 draws the 135-row star
' grid of frmGwiazdy133 with 17 narrow aspect columns, and gwiazdyPrec draws the rows of
' frmAspektyW with seven aspect columns and a wide last column. Both follow the same plan: fix the
' column widths and left edges, draw the title labels and logo, then walk the grid rows from
' wierszPocz, with column headers in the first slot and one grid row in each later slot. When
' colour printing is on, cells are filled with brushes matched to the grid's back colours. Paging
' state lives in shared fields (wierszPocz, nrStrony, wydruk, ij) that persist between calls, so
' each PrintPage call that invokes a method continues where the previous page stopped. The last
' page gets a page number only if an earlier page was broken, and the copy footer goes under the
' last row drawn.
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Font for most header texts in gwiazdy135 and for its third data column; these methods only
    ''' read it.
    ''' </summary>
    Private fon49 As Font
    ''' <summary>
    ''' Font for the seven aspect cells of gwiazdyPrec; these methods only read it.
    ''' </summary>
    Private fon60 As Font

    ''' <summary>
    ''' Draws one page of the star table and can be called again for each following page, because
    ''' wierszPocz and nrStrony carry the position between calls.
    ''' </summary>
    Private Sub gwiazdy135(ByVal graph As Graphics, ByVal epri As System.Drawing.Printing.PrintPageEventArgs)
        '------ 135 gwiazd ---------------------
        y1 = 30 'szerokości kolumn w pixelach (czcionka 9 pts)
        y2 = 105
        y3 = 105
        y4 = 62
        y5 = 65
        y6 = 25
        x0 = 20 'tabela od współrzędnych (x0,y0)
        y0 = 40
        ramka = 20  'wysokość wiersza tabeli w pixelach
        ' Left edges accumulate the widths: x1 = 20 + 30 = 50, x2 = 155, x3 = 260, x4 = 322, x5 =
        ' 387, so the aspect block starts at 387.
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        x4 = x3 + y4
        x5 = x4 + y5
        drukujLogo(x0 + 2, y0, graph)
        graph.DrawString("135 GWIAZD  I  MGŁAWIC  RADIX", fon12, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 24))
        graph.DrawString(frmGwiazdy133.lblOrb.Text, fon10, New SolidBrush(Color.Black), New PointF(x0 + 320, y0 - 22))
        graph.DrawString(frmGwiazdy133.lblOsoba.Text, fon12, New SolidBrush(Color.Black), New PointF(x0, y0))
        If ved Then graph.DrawString(frmGwiazdy133.lblAyanamsa.Text, fon10, New SolidBrush(Color.Black), New PointF(x0 + 520, y0))
        ' The table starts at 60, below the person label drawn at 40.
        y0 = 60
        '-------- drukowanie nazw kolumn od wierszPocz-go -------------------
        '-------- aktualizacja pozycji aspektów ------------------------
        x(1) = x5
        ' Aspect columns follow x5 at 25-pixel steps, x(k) = 387 + 25(k - 1), so x(17) = 787 and
        ' the last drawn column ends at 812; entries up to 29 are filled, but only 1 to 17 are
        ' drawn.
        For i As Short = 2 To 29
            x(i) = x(i - 1) + y6
        Next
        '------- kolory komorek nazw aspektów ------------------
        For i As Short = 1 To 25
            kolorek(i + 4) = Brushes.White '(Display)
        Next
        barwa = Color.White
        ' j - wierszPocz is the row slot on this page; slot 0 holds the headers and slot n > 0
        ' prints grid row j - 1, so after a break at row j the next page's first data row is grid
        ' row j, right after the last one printed.
        For j As Short = wierszPocz To 135 '(Display)
            If j - wierszPocz = 0 Then
                ' The first column header is this literal, while the others copy the grid's
                ' HeaderText, so renaming a grid column changes the print.
                graph.DrawString(" lpQ", fon49, Brushes.Black, New Rectangle(x0, y0, y1, ramka), strings)
                graph.DrawString(frmGwiazdy133.colGwiazda.HeaderText, fon49, Brushes.Black, New Rectangle(x1, y0, y2, ramka), strings)
                graph.DrawString(frmGwiazdy133.colDługEklipt.HeaderText, fon49, Brushes.Black, New Rectangle(x2, y0, y3, ramka), strings)
                graph.DrawString(frmGwiazdy133.colDeklinacja.HeaderText, fon9, Brushes.Black, New Rectangle(x3, y0, y4, ramka), strings)
                graph.DrawString(frmGwiazdy133.colWielkGw.HeaderText, fon49, Brushes.Black, New Rectangle(x4, y0, y5, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt1.HeaderText, fon49, Brushes.Black, New Rectangle(x(1), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt2.HeaderText, fon49, Brushes.Black, New Rectangle(x(2), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt3.HeaderText, fon49, Brushes.Black, New Rectangle(x(3), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt4.HeaderText, fon49, Brushes.Black, New Rectangle(x(4), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt5.HeaderText, fon49, Brushes.Black, New Rectangle(x(5), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt6.HeaderText, fon49, Brushes.Black, New Rectangle(x(6), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt7.HeaderText, fon49, Brushes.Black, New Rectangle(x(7), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt8.HeaderText, fon49, Brushes.Black, New Rectangle(x(8), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt9.HeaderText, fon49, Brushes.Black, New Rectangle(x(9), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colASpekt10.HeaderText, fon49, Brushes.Black, New Rectangle(x(10), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colASpekt11.HeaderText, fon49, Brushes.Black, New Rectangle(x(11), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt12.HeaderText, fon49, Brushes.Black, New Rectangle(x(12), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt13.HeaderText, fon49, Brushes.Black, New Rectangle(x(13), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colASpekt14.HeaderText, fon49, Brushes.Black, New Rectangle(x(14), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colASpekt15.HeaderText, fon49, Brushes.Black, New Rectangle(x(15), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt16.HeaderText, fon49, Brushes.Black, New Rectangle(x(16), y0, y6, ramka), strings)
                graph.DrawString(frmGwiazdy133.colAspekt17.HeaderText, fon49, Brushes.Black, New Rectangle(x(17), y0, y6, ramka), strings)
            Else
                ' In monochrome mode no cell is filled; only text and frames print.
                If Not wydruk_mono Then
                    '-------- wypełnianie komórek tabeli nazw aspektów i układów (na kolorowo) --------------------
                    For k As Short = 1 To 17
                        ' Grid cells 5 to 21 are the aspect cells; cells 0 to 4 hold the ordinal
                        ' and the four star columns printed below.
                        barwa = frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(k + 4).Style.BackColor
                        ' Known grid back colours map to print brushes; any other colour,
                        ' including an unset one, prints as white.
                        If barwa = Color.FromArgb(255, 255, 128) Then 'komórki kolumn aspektow
                            kolorek(k) = New SolidBrush(Color.FromArgb(255, 255, 128))
                        ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                            kolorek(k) = Brushes.LightGreen
                        ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                            kolorek(k) = Brushes.LightSalmon
                        ElseIf barwa = Color.Silver Then
                            kolorek(k) = Brushes.Gainsboro
                        Else
                            kolorek(k) = Brushes.White
                        End If
                        ' The fill comes before the text and frames, so they are painted over it.
                        graph.FillRectangle(kolorek(k), New Rectangle(x(k), y0 + ramka * (j - wierszPocz), y6, ramka))
                        ' Only the yellow brush is created here, so only it is disposed; the
                        ' others are shared system brushes, which must not be disposed.
                        If barwa = Color.FromArgb(255, 255, 128) Then kolorek(k).Dispose()
                    Next
                End If
                '----------------- wiersze danych z tabeli ---------------------------
                graph.DrawString(frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(0).Value.ToString, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * (j - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(1).Value.ToString, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * (j - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(2).Value.ToString, fon49, Brushes.Black, New Rectangle(x2, y0 + ramka * (j - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(3).Value.ToString, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * (j - wierszPocz), y4, ramka), strings)
                graph.DrawString(frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(4).Value.ToString, fon8, Brushes.Black, New Rectangle(x4, y0 + ramka * (j - wierszPocz), y5, ramka), strings)
                For k As Short = 1 To 17
                    graph.DrawString(frmGwiazdy133.dgvTabela.Rows(j - 1).Cells(k + 4).Value.ToString, fon41, Brushes.Black, New Rectangle(x(k), y0 + ramka * (j - wierszPocz), y6, ramka), strings)
                Next
            End If
            '---------- ramki wkoło komórki tabeli -----------------------------
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (j - wierszPocz), y1, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (j - wierszPocz), y2, ramka)
            graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (j - wierszPocz), y3, ramka)
            graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (j - wierszPocz), y4, ramka)
            graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (j - wierszPocz), y5, ramka)
            For k As Short = 1 To 17
                graph.DrawRectangle(Pens.Black, x(k), y0 + ramka * (j - wierszPocz), y6, ramka)
            Next
            ' wydruk is cleared for each row and set only by the page break, so after the loop it
            ' tells whether the loop ended early.
            wydruk = False
            ' With y0 = 60 and 20-pixel rows, slot 53 is the first past the limit (60 + 1060 =
            ' 1120 > 1100), so a page holds slots 0 to 53: the header and 53 data rows.
            If y0 + ramka * (j - wierszPocz) > 1100 Then
                '---------- stronnicowanie ------------------
                nrStrony += 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
                ' The copy footer goes 3 pixels below the bottom of the row just drawn.
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (j - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' The breaking row is already printed, so storing j makes the next call put
                ' headers in slot 0 and continue from grid row j.
                wierszPocz = j
                Exit For
            Else
                ' Cleared for every row that fits, so if the rows run out, the print job ends
                ' after this page.
                epri.HasMorePages = False
                ' ij keeps the last slot drawn so that the footer after the loop lands under it.
                ij = j
            End If
            '---------- koniec zakresu ----------------
        Next j
        ' Reached only when the rows ran out on this page; nrStrony > 0 means an earlier page was
        ' broken, so this final page also gets a number.
        If nrStrony > 0 And Not wydruk Then
            nrStrony += 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
            Exit Sub
        End If
        ' A single-page print gets the footer without a page number.
        If Not wydruk Then graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
    End Sub

    ''' <summary>
    ''' Draws one page of the frmAspektyW table with the same paging fields and rules as gwiazdy135.
    ''' </summary>
    Private Sub gwiazdyPrec(ByVal graph As Graphics, ByVal epri As System.Drawing.Printing.PrintPageEventArgs)
        '--------------- precesje --------------
        x0 = 15    'tabela od współrzędnych (x0,y0)
        y0 = 50
        ramka = 20  'wysokość wiersza tabeli w pixelach
        y1 = 35 'szerokości kolumn w pixelach (czcionka 9 pts)
        y2 = 80
        y3 = 80
        y4 = 120
        ' Edges: x1 = 50, x(1) = 130, x(k) = 130 + 80(k - 1) up to x(7) = 610, and the wide last
        ' column runs from x2 = 690 to 810.
        x1 = x0 + y1
        x(1) = x1 + y2
        For i As Short = 2 To 7
            x(i) = x(i - 1) + y3
        Next
        x2 = x(7) + y3
        graph.DrawString(frmAspektyW.lblAspekt.Text, fon11, Brushes.Black, New PointF(56, 14))
        graph.DrawString(frmAspektyW.lblOsoba.Text, fon11, Brushes.Black, New PointF(20, 33))
        graph.DrawString(frmAspektyW.lblData.Text, fon11, Brushes.Black, New PointF(320, 14))
        drukujLogo(x0, y0 - 12, graph)
        '-------- drukowanie nazw kolumn od wierszPocz-go -------------------

        '------- kolory komorek nazw aspektów ------------------
        For i As Short = 1 To 7
            kolorek(i) = Brushes.White '(Display)
        Next
        barwa = Color.White
        ' The loop runs to wiersznum instead of a fixed 135; slot n > 0 again prints grid row j -
        ' 1.
        For j As Short = wierszPocz To wiersznum '(Display)
            If j - wierszPocz = 0 Then
                graph.DrawString(frmAspektyW.colLp.HeaderText, fon10, Brushes.Black, New Rectangle(x0, y0, y1, ramka), strings)
                graph.DrawString(frmAspektyW.colData.HeaderText, fon10, Brushes.Black, New Rectangle(x1, y0, y2, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt1.HeaderText, fon10, Brushes.Black, New Rectangle(x(1), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt2.HeaderText, fon10, Brushes.Black, New Rectangle(x(2), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt3.HeaderText, fon10, Brushes.Black, New Rectangle(x(3), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt4.HeaderText, fon10, Brushes.Black, New Rectangle(x(4), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt5.HeaderText, fon10, Brushes.Black, New Rectangle(x(5), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt6.HeaderText, fon10, Brushes.Black, New Rectangle(x(6), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt7.HeaderText, fon10, Brushes.Black, New Rectangle(x(7), y0, y3, ramka), strings)
                graph.DrawString(frmAspektyW.colAspekt8.HeaderText, fon10, Brushes.Black, New Rectangle(x2, y0, y4, ramka), strings)
            Else
                If Not wydruk_mono Then
                    '-------- wypełnianie komórek tabeli nazw aspektów i układów (na kolorowo) --------------------
                    For k As Short = 1 To 7
                        ' Grid cells 2 to 8 are the seven aspect cells; cell 0 is the ordinal,
                        ' cell 1 the second column and cell 9 the wide last column.
                        barwa = frmAspektyW.dgvTabela.Rows(j - 1).Cells(k + 1).Style.BackColor
                        If barwa = Color.FromArgb(255, 255, 128) Then 'komórki kolumn aspektow
                            kolorek(k) = New SolidBrush(Color.FromArgb(255, 255, 128))
                        ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                            kolorek(k) = Brushes.LightGreen
                        ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                            kolorek(k) = Brushes.LightSalmon
                        ElseIf barwa = Color.Silver Then
                            kolorek(k) = Brushes.Gainsboro
                        Else
                            kolorek(k) = Brushes.White
                        End If
                        graph.FillRectangle(kolorek(k), New Rectangle(x(k), y0 + ramka * (j - wierszPocz), y3, ramka))
                    Next
                End If
                '----------------- wiersze danych z tabeli ---------------------------
                graph.DrawString(frmAspektyW.dgvTabela.Rows(j - 1).Cells(0).Value.ToString, fon10, Brushes.Black, New Rectangle(x0, y0 + ramka * (j - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmAspektyW.dgvTabela.Rows(j - 1).Cells(1).Value.ToString, fon10, Brushes.Black, New Rectangle(x1, y0 + ramka * (j - wierszPocz), y2, ramka), strings)
                For k As Short = 1 To 7
                    wyraz = frmAspektyW.dgvTabela.Rows(j - 1).Cells(k + 1).Value.ToString
                    ' When the sixth character is R, the text between it and the last character is
                    ' dropped: a nine-character value 12345R789 prints as 12345R9. Values shorter
                    ' than six characters never match, because Mid then returns an empty string.
                    If Mid(wyraz, 6, 1) = "R" Then wyraz = Microsoft.VisualBasic.Strings.Left(wyraz, 6) & Microsoft.VisualBasic.Strings.Right(wyraz, 1)
                    graph.DrawString(wyraz, fon60, Brushes.Black, New Rectangle(x(k), y0 + ramka * (j - wierszPocz), y3, ramka), strings)
                Next
                ' The last column is laid out with format strings1 instead of strings.
                graph.DrawString(frmAspektyW.dgvTabela.Rows(j - 1).Cells(9).Value.ToString, fon10, Brushes.Black, New Rectangle(x2, y0 + ramka * (j - wierszPocz), y4, ramka), strings1)
            End If
            '---------- ramki wkoło komórki tabeli -----------------------------
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (j - wierszPocz), y1, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (j - wierszPocz), y2, ramka)
            For k As Short = 1 To 7
                graph.DrawRectangle(Pens.Black, x(k), y0 + ramka * (j - wierszPocz), y3, ramka)
            Next
            graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (j - wierszPocz), y4, ramka)
            wydruk = False
            ' Here y0 is 50, so slot 53 (50 + 1060 = 1110) is again the first past 1100, and a
            ' page holds 54 slots.
            If y0 + ramka * (j - wierszPocz) > 1100 Then
                '---------- stronnicowanie ------------------
                nrStrony += 1
                ' The page number sits 10 pixels further right than in gwiazdy135.
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (j - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' As in gwiazdy135, the next call starts its data at grid row j.
                wierszPocz = j
                Exit For
            Else
                epri.HasMorePages = False
                ij = j
            End If
            '---------- koniec zakresu ----------------
        Next j
        ' The final page of a multi-page print gets its number and footer here; a single page gets
        ' only the footer below.
        If nrStrony > 0 And Not wydruk Then
            nrStrony += 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
            Exit Sub
        End If
        If Not wydruk Then graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
    End Sub

End Class
