' Prints two tables from the grid and labels of frmLeonowe onto a Graphics supplied by a print
' handler. krysztaly splits its table across pages. Each call draws the headings and the rows
' starting at wierszPocz until a row's top passes 1100. At that point it sets HasMorePages and
' saves the resume row and page count in form fields, so the next PrintPage call continues from
' there. leon draws its whole table in one call, with column widths and row shading chosen by
' horoskop. Both rebuild the shared layout fields at the start of every call and end by printing
' the copy line just below the last row.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports SH = System.Drawing
Imports WF = System.Windows.Forms

Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form


    'deklaracje wydruków
    ''' <summary>
    ''' Draws one page of the crystal table per PrintPage call. Rows from wierszPocz to lp are
    ''' printed, and the state needed to resume on the next page is kept in fields.
    ''' </summary>
    Private Sub krysztaly(ByVal graph As SH.Graphics, ByVal epri As System.Drawing.Printing.PrintPageEventArgs)

        ' Column widths sit in y1..y4, and each left edge is the previous edge plus a width. Here
        ' x1=100, x2=300 and x3=500, so the grid spans x 60 to 700. y0 is reset on every call, so
        ' the shift applied later does not build up across pages.
        x0 = 60
        y0 = 60
        y1 = 40
        y2 = 200
        y3 = 200
        y4 = 200
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        ramka = 20

        drukujLogo(x0 + 2, y0 - 5, graph)
        '-------------- nagłówki --------------------
        graph.DrawString(frmLeonowe.lblLeonowe.Text, fon11, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0 + 40, y0 - 24))
        graph.DrawString(frmLeonowe.lblAspekt.Text, fon41, Brushes.Black, New SH.PointF(x0 + 240, y0 - 24))
        ' CShort(True) is -1, so this term adds +60. The zone label sits at x 530 for
        ' "krysztalyDom" and at 470 otherwise.
        graph.DrawString(frmLeonowe.lblStrefa.Text, fon11, New SH.SolidBrush(SH.Color.Black), New SH.PointF(470 + -60 * CShort(horoskop = "krysztalyDom"), y0 - 24))
        graph.DrawString(frmLeonowe.lblOsoba.Text, fon11, Brushes.Black, New SH.PointF(x0, y0 - 8))
        ' Right-aligns the ayanamsa label: its measured width is subtracted so the text ends at x
        ' 705.
        If ved = True Then
            wiersz = frmLeonowe.lblAyanamsa.Text
            szerokosc = graph.MeasureString(wiersz, fon10).Width
            graph.DrawString(wiersz, fon10, Brushes.Black, New SH.PointF(705 - szerokosc, y0 - 7))
        End If
        ' Here too True converts to -1. For "krysztalyIng" the table starts at 80-20=60, otherwise
        ' at 80.
        y0 = y0 + 20 + 20 * CShort(horoskop = "krysztalyIng")
        '----------- ----------------------------------
        Dim i As Short
        For i = wierszPocz To lp

            ' The first pass of each page draws the heading row in the slot of row wierszPocz.
            ' Grid row i-1 goes in slot i. The row that ended the previous page was already
            ' printed there, so the new page shows its heading and then continues with the next
            ' grid row, with no repeat.
            If i - wierszPocz = 0 Then
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)

                graph.DrawString(frmLeonowe.colId.HeaderText, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmLeonowe.colCzas.HeaderText, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmLeonowe.colPozycja.HeaderText, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmLeonowe.colZakres.HeaderText, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
            Else
                ' Cell 1 is skipped. This table prints grid columns 0, 2, 3 and 4.
                graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(0).Value.ToString, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * (i - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(2).Value.ToString, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * (i - wierszPocz), y2, ramka), strings)
                ' A position value whose trimmed text starts with "R" gets three leading spaces,
                ' which shifts it right within its cell.
                If Microsoft.VisualBasic.Left(Trim(frmLeonowe.dgvTabela.Rows(i - 1).Cells(3).Value.ToString), 1) = "R" Then
                    wyraz = Space(3) & frmLeonowe.dgvTabela.Rows(i - 1).Cells(3).Value.ToString
                    graph.DrawString(wyraz, fon49, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                Else
                    graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(3).Value.ToString, fon49, Brushes.Black, New Rectangle(x2, y0 + ramka * (i - wierszPocz), y3, ramka), strings)
                End If
                graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(4).Value.ToString, fon49, Brushes.Black, New Rectangle(x3, y0 + ramka * (i - wierszPocz), y4, ramka), strings)
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (i - wierszPocz), y2, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (i - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (i - wierszPocz), y4, ramka)
            End If
            ' wydruk is cleared for each row and set only when this row ends the page. The tail
            ' code after the loop uses it to tell a full page from a final one.
            wydruk = False
            ' The break depends on the row's top edge. With y0=80, offset 51 gives 1100 (no break)
            ' and offset 52 gives 1120. So a page holds the heading plus 52 data rows, or 53 when
            ' y0=60.
            If y0 + ramka * (i - wierszPocz) > 1100 Then 'kiedy koniec strony to nowa strona
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SH.SolidBrush(SH.Color.Black), New SH.PointF(740, 15))
                ' The copy text goes 3 units below the bottom of the row just drawn.
                graph.DrawString(copy, fon7, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 3))
                epri.HasMorePages = True 'to jest wymagane, aby drukowanie kolejnej strony nastąpiło 
                wydruk = True
                ' Saves the row that triggered the break, so the next PrintPage call starts its
                ' loop there.
                wierszPocz = i
                Exit For
            End If
            ' The value is reset to False after every row that does not break the page, which
            ' leaves it False when the loop ends normally.
            epri.HasMorePages = False
            ' ij keeps the last row drawn, so the tail code can place the copy line under it.
            ij = i

        Next
        ' A page number is printed only when an earlier page already broke. A printout that fits
        ' on a single page gets the copy line but no "Strona" label.
        If nrStrony > 0 And Not wydruk Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, New SH.SolidBrush(SH.Color.Black), New SH.PointF(740, 15))
            graph.DrawString(copy, fon7, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
        Else
            If Not wydruk Then
                graph.DrawString(copy, fon7, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the table in one pass with no page break. The layout depends on horoskop: "Leondomy"
    ''' adds a sixth column, and "pusty" widens column 2 and narrows columns 3 and 4.
    ''' </summary>
    Private Sub leon(ByVal graph As SH.Graphics)

        ' True converts to -1, so x0 is 70 for "Leonpasma", 30 for "Leondomy" and 80 otherwise.
        x0 = 80 + 10 * CShort(horoskop = "Leonpasma") + 50 * CShort(horoskop = "Leondomy")
        y0 = 40
        ramka = 20
        y1 = 40
        ' For "pusty" the widths become 320, 100, 100 and 100, with edges 80, 120, 440, 540, 640
        ' and 740. For "Leondomy" the edges are 30, 70, 140, 385, 615, 700 and 800.
        y2 = 70 - 250 * CShort(horoskop = "pusty")
        y3 = 245 + 145 * CShort(horoskop = "pusty")
        y4 = 230 + 130 * CShort(horoskop = "pusty")
        y5 = 85 + 15 * CShort(horoskop = "Leondoby") - 15 * CShort(horoskop = "pusty")
        y6 = 100
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        x4 = x3 + y4
        x5 = x4 + y5


        drukujLogo(x0 + 2, y0, graph)
        '-------------- nagłówki --------------------
        graph.DrawString(frmLeonowe.lblLeonowe.Text, fon12, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0 + 36, y0 - 24))
        '-------------- stref czasu (ew. -ved) ----  
        If horoskop = "Leonpasma" And Not ved Then
            ' This branch only runs for "Leonpasma", so the x coordinate always works out to 480,
            ' which places the label on the title line.
            graph.DrawString(frmLeonowe.lblStrefa.Text, fon12, New SH.SolidBrush(SH.Color.Black), New SH.PointF(-480 * CShort(horoskop = "Leonpasma"), y0 - 24))
        Else
            graph.DrawString(frmLeonowe.lblStrefa.Text, fon10, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0, y0))
        End If
        '-------------- trayamsa (ew. -ved) ----  
        If ved Then
            graph.DrawString(frmLeonowe.lblAyanamsa.Text, fon10, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0 + +520, y0))
        End If
        ' This condition is the exact opposite of the one above. The table moves down to 60 only
        ' when the zone label was printed at y0=40 on its own line.
        If ved Or horoskop <> "Leonpasma" Then
            y0 = 60
        End If

        Dim i As Short
        ' Row 0 holds the headings. Row i holds grid row i-1, so lp is the number of data rows.
        For i = 0 To lp
            If i = 0 Then
                graph.DrawString(frmLeonowe.colId.HeaderText, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * i, y1, ramka), strings)
                graph.DrawString(frmLeonowe.colLeon.HeaderText, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * i, y2, ramka), strings)
                graph.DrawString(" " & frmLeonowe.colCzas.HeaderText, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * i, y3, ramka), strings)
                graph.DrawString(frmLeonowe.colPozycja.HeaderText, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * i, y4, ramka), strings)
                graph.DrawString(" " & frmLeonowe.colZakres.HeaderText, fon9, Brushes.Black, New Rectangle(x4, y0 + ramka * i, y5, ramka), strings)
                If horoskop = "Leondomy" Then
                    graph.DrawString(frmLeonowe.colCharakter.HeaderText, fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * i, y6, ramka), strings)
                End If
            Else
                If Not wydruk_mono And (horoskop = "Leondomy" Or horoskop = "pusty") Then
                    If horoskop = "Leondomy" Or horoskop = "pusty" Then
                        barwa = frmLeonowe.dgvTabela.Rows(i - 1).DefaultCellStyle.BackColor
                    Else
                        barwa = frmLeonowe.dgvTabela.Rows(i - 1).Cells(4).Style.BackColor
                    End If
                    ' Grid row colours are matched one by one to print brushes. Any colour not
                    ' listed is filled white.
                    If barwa = Color.FromArgb(255, 255, 128) Then
                        kolor = New SolidBrush(Color.FromArgb(255, 255, 128))
                    ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                        kolor = Brushes.LightGreen
                    ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                        kolor = Brushes.LightSalmon
                    ElseIf barwa = Color.Silver Then
                        kolor = Brushes.Silver
                    Else
                        kolor = Brushes.White
                    End If
                    graph.FillRectangle(kolor, New Rectangle(x0, y0 + ramka * i, y2, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x1, y0 + ramka * i, y2, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x2, y0 + ramka * i, y3, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x3, y0 + ramka * i, y4, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x4, y0 + ramka * i, y5, ramka))
                    If horoskop = "Leondomy" Then
                        graph.FillRectangle(kolor, New Rectangle(x5, y0 + ramka * i, y6, ramka))
                    End If
                    ' Only the newly created SolidBrush is disposed. The others come from the
                    ' shared Brushes set and belong to the framework.
                    If barwa = Color.FromArgb(255, 255, 128) Then
                        kolor.Dispose()
                    End If
                End If

                graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(0).Value.ToString, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * i, y1, ramka), strings)
                graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(1).Value.ToString, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * i, y2, ramka), strings)
                ' The time and range columns use the strings1 format and a leading space. The
                ' other columns use strings.
                graph.DrawString(" " & frmLeonowe.dgvTabela.Rows(i - 1).Cells(2).Value.ToString, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * i, y3, ramka), strings1)
                graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(3).Value.ToString, fon49, Brushes.Black, New Rectangle(x3, y0 + ramka * i, y4, ramka), strings)
                ' In VB an empty string compares equal to Nothing with =. So for "pusty" an empty
                ' range cell is set to a single space in the grid itself, not only on paper.
                If horoskop = "pusty" And frmLeonowe.dgvTabela.Rows(i - 1).Cells(4).Value.ToString = Nothing Then
                    frmLeonowe.dgvTabela.Rows(i - 1).Cells(4).Value = " "
                End If
                graph.DrawString(" " & frmLeonowe.dgvTabela.Rows(i - 1).Cells(4).Value.ToString, fon49, Brushes.Black, New Rectangle(x4, y0 + ramka * i, y5, ramka), strings1)
                If horoskop = "Leondomy" Then
                    graph.DrawString(frmLeonowe.dgvTabela.Rows(i - 1).Cells(5).Value.ToString, fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * i, y6, ramka), strings)
                End If
            End If

            ' Borders are drawn after the fills, so the coloured fill cannot cover the grid lines.
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * i, y1, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * i, y2, ramka)
            graph.DrawRectangle(Pens.Black, x2, y0 + ramka * i, y3, ramka)
            graph.DrawRectangle(Pens.Black, x3, y0 + ramka * i, y4, ramka)
            graph.DrawRectangle(Pens.Black, x4, y0 + ramka * i, y5, ramka)
            If horoskop = "Leondomy" Then
                graph.DrawRectangle(Pens.Black, x5, y0 + ramka * i, y6, ramka)
            End If
        Next
        ' The last row's top is y0+20*lp and its bottom is 20 below that. The copy line therefore
        ' starts 2 units under the table.
        graph.DrawString(copy, fon6, New SH.SolidBrush(SH.Color.Black), New SH.PointF(x0, y0 + ramka * lp + 22))
    End Sub
End Class
