' Prints the table of another form's grid (frmArabskie.dgvTabela) onto one printed page per call,
' with title labels, a heading row, value cells and optional colour fills copied from the grid's
' cell back colours. Paging relies on fields that outlive the call: wierszPocz holds the row index
' to resume from, nrStrony counts pages and wydruk marks a page break. When a row's top passes
' 750, the method sets HasMorePages and stores the row index in wierszPocz, so the next PrintPage
' call continues from there. Only the closing page adds the legend and formula texts.
Partial Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cached brush for cells whose back colour is exactly RGB(255,255,128), the only colour here
    ''' without a matching stock brush.
    ''' </summary>
    Private Shared ReadOnly pedzelZolty As Brush = New SolidBrush(Color.FromArgb(255, 255, 128))

    ''' <summary>
    ''' Column x positions go into the shared array x(), and each row's top is y0 plus ramka times
    ''' the row's offset from wierszPocz.
    ''' </summary>
    Private Sub arabskie(ByVal graph As Graphics, ByVal epri As Printing.PrintPageEventArgs)
        Dim k, wiersz As Int16
        ' The y1…y7 values are column widths, not vertical positions; ramka is the row height.
        x0 = 20
        y1 = 25
        y2 = 200
        y3 = 180
        y4 = 67
        y5 = 50
        y6 = 25
        y7 = 24
        x0 = 20
        y0 = 40
        ramka = 20
        ' Worked layout: x1=45, x2=245, x3=x(1)=425, x(2..8)=450…600, x4=625, x5=692, x(9)=742,
        ' x(10..25)=766…1126, so the last column ends at 1150.
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        x(1) = x3
        For k = 2 To 8
            x(k) = x(k - 1) + y6
        Next
        x4 = x(8) + y6
        x5 = x4 + y4
        x(9) = x5 + y5
        For k = 10 To 25
            x(k) = x(k - 1) + y7
        Next
        drukujLogo(x0 + 2, y0, graph)
        graph.DrawString(My.Forms.frmArabskie.lblAspekt.Text, fon12, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 24))
        graph.DrawString(My.Forms.frmArabskie.lblOsoba.Text, fon12, New SolidBrush(Color.Black), New PointF(x0, y0))
        ' Brings sA(1)−xA(1) into [0,360) using Int (floor), e.g. 10−350=−340 → −340+360=20, which
        ' is below 180, so the label is printed.
        If Deklar.sA(1) - Deklar.xA(1) - 360 * Int((Deklar.sA(1) - Deklar.xA(1)) / 360) < 180 Then
            ' CShort(True) is −1, so when dn = 43 the label moves 40 units left (x = 860 instead
            ' of 900).
            graph.DrawString(My.Forms.frmArabskie.lblNocne.Text, fon10, New SolidBrush(Color.Black), New PointF(x0 + 880 + 40 * CShort(Deklar.dn = 43), y0))
        End If
        graph.DrawString(My.Forms.frmArabskie.lblOrb.Text, fon10, New SolidBrush(Color.Black), New PointF(x0 + 1080, y0))
        If Deklar.ved Then
            graph.DrawString(My.Forms.frmArabskie.lblAyanamsa.Text, fon8, New SolidBrush(Color.Black), New PointF(x0 + 520, y0))
        End If
        ' From here y0 is the top of the grid, not the title line.
        y0 = 60
        ' The fills start white; colour mode overwrites them per cell, mono mode never reads them.
        For k = 1 To 17
            kolorek(k) = Brushes.White
        Next
        barwa = Color.White
        ' The row at offset zero from wierszPocz is taken by the heading; data rows read grid row
        ' wiersz − 1.
        For wiersz = wierszPocz To Deklar.lp
            If wiersz - wierszPocz = 0 Then
                graph.DrawString("lp.", fon9, Brushes.Black, New Rectangle(x0, y0, y1, ramka), strings)
                graph.DrawString("punkt arabski", fon9, Brushes.Black, New Rectangle(x1, y0, y2, ramka), strings)
                graph.DrawString("sposób obliczania", fon9, Brushes.Black, New Rectangle(x2, y0, y3, ramka), strings)
                graph.DrawString("AB", fon9, Brushes.Black, New Rectangle(x(1), y0, y6, ramka), strings)
                graph.DrawString("AM", fon9, Brushes.Black, New Rectangle(x(2), y0, y6, ramka), strings)
                graph.DrawString("AL", fon9, Brushes.Black, New Rectangle(x(3), y0, y6, ramka), strings)
                graph.DrawString("EH", fon9, Brushes.Black, New Rectangle(x(4), y0, y6, ramka), strings)
                graph.DrawString("JH", fon9, Brushes.Black, New Rectangle(x(5), y0, y6, ramka), strings)
                graph.DrawString("MB", fon9, Brushes.Black, New Rectangle(x(6), y0, y6, ramka), strings)
                graph.DrawString("RG", fon9, Brushes.Black, New Rectangle(x(7), y0, y6, ramka), strings)
                graph.DrawString("PZ", fon9, Brushes.Black, New Rectangle(x(8), y0, y6, ramka), strings)
                graph.DrawString("pozycja", fon9, Brushes.Black, New Rectangle(x4, y0, y4, ramka), strings)
                graph.DrawString("eklipt.", fon9, Brushes.Black, New Rectangle(x5, y0, y5, ramka), strings)
                ' The 17 aspect headings are copied from the grid's column headers in the fon49
                ' font.
                graph.DrawString(My.Forms.frmArabskie.colAspekt1.HeaderText, fon49, Brushes.Black, New Rectangle(x(9), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt2.HeaderText, fon49, Brushes.Black, New Rectangle(x(10), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt3.HeaderText, fon49, Brushes.Black, New Rectangle(x(11), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt4.HeaderText, fon49, Brushes.Black, New Rectangle(x(12), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt5.HeaderText, fon49, Brushes.Black, New Rectangle(x(13), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt6.HeaderText, fon49, Brushes.Black, New Rectangle(x(14), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt7.HeaderText, fon49, Brushes.Black, New Rectangle(x(15), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt8.HeaderText, fon49, Brushes.Black, New Rectangle(x(16), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt9.HeaderText, fon49, Brushes.Black, New Rectangle(x(17), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colASpekt10.HeaderText, fon49, Brushes.Black, New Rectangle(x(18), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colASpekt11.HeaderText, fon49, Brushes.Black, New Rectangle(x(19), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt12.HeaderText, fon49, Brushes.Black, New Rectangle(x(20), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt13.HeaderText, fon49, Brushes.Black, New Rectangle(x(21), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colASpekt14.HeaderText, fon49, Brushes.Black, New Rectangle(x(22), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colASpekt15.HeaderText, fon49, Brushes.Black, New Rectangle(x(23), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt16.HeaderText, fon49, Brushes.Black, New Rectangle(x(24), y0, y7, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.colAspekt17.HeaderText, fon49, Brushes.Black, New Rectangle(x(25), y0, y7, ramka), strings)
            Else
                ' Mono printing skips the fills entirely, so only text and borders appear.
                If Not Deklar.wydruk_mono Then
                    For k = 1 To 17
                        ' Grid cells 13…29 are the 17 aspect columns; each back colour maps to a
                        ' print brush, and any colour not listed falls back to white.
                        barwa = My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(k + 12).Style.BackColor
                        If barwa = Color.FromArgb(255, 255, 128) Then
                            kolorek(k) = pedzelZolty
                        ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                            kolorek(k) = Brushes.LightGreen
                        ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                            kolorek(k) = Brushes.LightSalmon
                        ElseIf barwa = Color.Silver Then
                            kolorek(k) = Brushes.Gainsboro
                        Else
                            kolorek(k) = Brushes.White
                        End If
                        ' Fills are painted before the text and borders so these draw on top of
                        ' them.
                        graph.FillRectangle(kolorek(k), New Rectangle(x(k + 8), y0 + ramka * (wiersz - wierszPocz), y7, ramka))
                    Next
                End If
                ' Each printed cell reads Value.ToString, so grid cells 0…29 must all hold a value
                ' for the row to print.
                graph.DrawString(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(0).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (wiersz - wierszPocz), y1, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(1).Value.ToString, fon8, Brushes.Black, New Rectangle(x1, y0 + ramka * (wiersz - wierszPocz), y2, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(2).Value.ToString, fon8, Brushes.Black, New Rectangle(x2, y0 + ramka * (wiersz - wierszPocz), y3, ramka), strings)
                For k = 1 To 8
                    graph.DrawString(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(k + 2).Value.ToString, fon8, Brushes.Black, New Rectangle(x(k), y0 + ramka * (wiersz - wierszPocz), y6, ramka), strings)
                Next
                ' Keeps characters 1–3, 5–7, 9–11 and the last one, e.g. "abcdefghijklm" becomes
                ' "abcefgijkm"; Mid returns less or nothing on shorter text instead of failing.
                Deklar.wyraz = Trim(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(11).Value.ToString)
                Deklar.wyraz = Mid(Deklar.wyraz, 1, 3) & Mid(Deklar.wyraz, 5, 3) & Mid(Deklar.wyraz, 9, 3) & Microsoft.VisualBasic.Strings.Right(Deklar.wyraz, 1)
                graph.DrawString(Deklar.wyraz, fon48, Brushes.Black, New Rectangle(x4, y0 + ramka * (wiersz - wierszPocz), y4, ramka), strings)
                graph.DrawString(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(12).Value.ToString, fon8, Brushes.Black, New Rectangle(x5, y0 + ramka * (wiersz - wierszPocz), y5, ramka), strings)
                For k = 1 To 17
                    graph.DrawString(My.Forms.frmArabskie.dgvTabela.Rows(wiersz - 1).Cells(k + 12).Value.ToString, fon41, Brushes.Black, New Rectangle(x(k + 8), y0 + ramka * (wiersz - wierszPocz), y7, ramka), strings)
                Next
            End If
            ' Borders are drawn for every line, heading included, after its contents.
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (wiersz - wierszPocz), y1, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (wiersz - wierszPocz), y2, ramka)
            graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (wiersz - wierszPocz), y3, ramka)
            For k = 1 To 8
                graph.DrawRectangle(Pens.Black, x(k), y0 + ramka * (wiersz - wierszPocz), y6, ramka)
            Next
            graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (wiersz - wierszPocz), y4, ramka)
            graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (wiersz - wierszPocz), y5, ramka)
            For k = 1 To 17
                graph.DrawRectangle(Pens.Black, x(k + 8), y0 + ramka * (wiersz - wierszPocz), y7, ramka)
            Next
            ' Cleared on every row, so it is True after the loop only if the loop left through the
            ' page break.
            wydruk = False
            ' With y0=60 and ramka=20 the break comes at offset 35 (760 > 750), so a page holds
            ' the heading plus 35 data rows.
            If y0 + ramka * (wiersz - wierszPocz) > 750 Then
                nrStrony = nrStrony + 1
                ' A page number is printed only when the table needs more than one page.
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(1100, 20))
                graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (wiersz - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' The next call starts at this row, whose slot there is filled by the heading,
                ' since it was printed here as data.
                wierszPocz = wiersz
                Exit For
            End If
            ' Cleared after every row that does not break, so a page ends with no more pages
            ' unless the break branch left the loop.
            epri.HasMorePages = False
            ' Records the last row printed; the footers below use it to place text under the
            ' table.
            Deklar.ij = wiersz
        Next
        If nrStrony > 0 And Not wydruk Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(1100, 20))
            graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 3))
            graph.DrawString(My.Forms.frmArabskie.lblLegenda.Text, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 20))
            graph.DrawString(My.Forms.frmArabskie.lblFormuła.Text, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 30))
            epri.HasMorePages = False
            Exit Sub
        End If
        If Not wydruk Then
            graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 3))
        End If
    End Sub
End Class
