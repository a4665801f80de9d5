' Prints the star table from the grid on frmGwiazdy, one page per call from a PrintPage handler.
' It first fills the shared x array with column edges, then draws the header labels and table rows
' starting at row wierszPocz. When a page fills, it sets HasMorePages and stores the resume row in
' wierszPocz. The next call picks up from there, using nrStrony, wydruk and Deklar.ij carried over
' between calls.
Imports System.Drawing.Printing

Partial Public Class frmDruk
    Inherits Form

    Private Sub gwiazdySfer(graph As Graphics, epri As PrintPageEventArgs)

        x0 = 25 : y0 = 40
        y1 = 35 : y2 = 120 : y3 = 80 : y4 = 70 : y5 = 60 : y6 = 50 : y7 = 90
        x(0) = x0

        ' Column edges add each width to the previous edge, starting at x0=25. For example
        ' x(1)=60, x(2)=180, x(3)=230, and the last edge is x(17)=1160.
        For i As Integer = 1 To 17
            x(i) = x(i - 1)
            If i = 1 Then x(i) = x(i - 1) + y1
            If i = 2 Then x(i) = x(i - 1) + y2
            If i = 6 Or i = 17 Then x(i) = x(i - 1) + y3
            If i = 9 Or i = 11 Or i = 13 Then x(i) = x(i - 1) + y5
            If i = 3 Or i = 10 Or i = 12 Or i = 14 Then x(i) = x(i - 1) + y6
            If i = 4 Then x(i) = x(i - 1) + y7
            ' Columns 5, 7, 8, 15 and 16 get the default width y4=70.
            If i <> 1 And i <> 2 And i <> 6 And i <> 17 And i <> 9 And i <> 11 And i <> 13 And i <> 3 And i <> 10 And i <> 12 And i <> 14 And i <> 4 Then x(i) = x(i - 1) + y4
        Next
        ramka = 20
        drukujLogo(x0 + 2, y0 - 5, graph)
        graph.DrawString(frmGwiazdy.lblAspekt.Text, fon11, Brushes.Black, New PointF(x0 + 40, y0 - 24))
        graph.DrawString(frmGwiazdy.lblData.Text, fon11, Brushes.Black, New PointF(x0 + 340, y0 - 24))
        ' The ayanamsa label is printed only when Deklar.ved is set.
        If Deklar.ved = True Then graph.DrawString(frmGwiazdy.lblAyanamsa.Text, fon10, Brushes.Black, New PointF(x0 + 600, y0 - 24))
        graph.DrawString(frmGwiazdy.lblJD.Text, fon11, Brushes.Black, New PointF(x0 + 930, y0 - 24))
        ' The pass at wierszPocz draws the 30-high header. Each later i draws grid row i-1 as a
        ' 20-high cell, shifted 10 down to clear the taller header.
        For i As Short = wierszPocz To 135
            If (i - wierszPocz) = 0 Then
                For c As Short = 1 To 17
                    graph.DrawRectangle(Pens.Black, x(c - 1), y0 + ramka * (i - wierszPocz), x(c) - x(c - 1), 10 + ramka)
                    graph.DrawString(frmGwiazdy.dgvGwiazdy.Columns(c - 1).HeaderText, fon7, Brushes.Black, New Rectangle(x(c - 1), y0 + ramka * (i - wierszPocz), x(c) - x(c - 1), 10 + ramka), strings)
                Next
            Else
                For j As Short = 1 To 17
                    graph.DrawRectangle(Pens.Black, x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka)
                    If j = 3 Then graph.DrawString(frmGwiazdy.dgvGwiazdy.Rows(i - 1).Cells(j - 1).Value.ToString, fon67, Brushes.Black, New Rectangle(x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings)
                    If j = 6 Or j = 17 Then
                        Deklar.wyraz = frmGwiazdy.dgvGwiazdy.Rows(i - 1).Cells(j - 1).Value.ToString
                        ' Keeps characters 1 to 12 plus character 14, so the 13th is dropped.
                        Deklar.wyraz = Mid(Deklar.wyraz, 1, 12) & Mid(Deklar.wyraz, 14, 1)
                        graph.DrawString(Deklar.wyraz, fon47, Brushes.Black, New Rectangle(x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings)
                    End If
                    If j <> 3 And j <> 6 And j <> 17 Then graph.DrawString(frmGwiazdy.dgvGwiazdy.Rows(i - 1).Cells(j - 1).Value.ToString, fon7, Brushes.Black, New Rectangle(x(j - 1), y0 + 10 + ramka * (i - wierszPocz), x(j) - x(j - 1), ramka), strings)
                Next
            End If
            wydruk = False
            ' With y0=40 and ramka=20, the page breaks once i-wierszPocz exceeds 35. The next
            ' page's header takes slot i, so grid row i-1, already printed, is not repeated.
            If y0 + ramka * (i - wierszPocz) > 750 Then
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, Brushes.Black, New PointF(1100, 20))
                graph.DrawString(Deklar.copy, fon7, Brushes.Black, New PointF(x0, y0 + ramka * (i - wierszPocz) + ramka + 13))
                epri.HasMorePages = True
                wydruk = True
                wierszPocz = i
                Exit For
            Else
                epri.HasMorePages = False
                ' Deklar.ij records the last row placed, so the footer text lands one row below
                ' it.
                Deklar.ij = i
            End If
        Next
        ' nrStrony>0 means an earlier break occurred, so the last page is numbered too. A one-page
        ' table gets only the copy line.
        If nrStrony > 0 And wydruk = False Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, Brushes.Black, New PointF(1100, 20))
            graph.DrawString(Deklar.copy, fon7, Brushes.Black, New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 13))
            epri.HasMorePages = False
        Else
            If wydruk = False Then graph.DrawString(Deklar.copy, fon7, Brushes.Black, New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 13))
        End If
    End Sub

    Dim fon47 As Font
    Dim fon67 As Font
End Class
