' Prints two tables onto a page's Graphics: wieleplanet prints the rows of
' frmSzukacz.dgvSzukPlanet over as many pages as needed, and zacma prints every row of
' frmZacmienia.dgvTabela on a single page. Both routines build column edges as running sums of
' widths, so each x edge is the previous edge plus the width of the column before it. For each row
' they may fill a background colour, then write the cell text into those rectangles with the
' shared strings format, then outline the cells. Layout values such as x0..x7, y0..y7, ramka,
' kolor and barwa are shared class fields, and each routine sets them again on entry. wieleplanet
' keeps wierszPocz and nrStrony between successive PrintPage calls so that each page resumes where
' the previous one stopped.
Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These extra fonts are picked by text length in wieleplanet so that long cell text fits its
    ''' column. fon76 is used only for the longest cell texts that have no highlight.
    ''' </summary>
    Dim fon76 As System.Drawing.Font
    Dim fon77 As System.Drawing.Font
    Dim fon79 As System.Drawing.Font
    Dim fon46 As System.Drawing.Font
    '----------------------------------------------------------------------------------------

    Private Sub wieleplanet(ByVal graph As Graphics, ByVal epri As System.Drawing.Printing.PrintPageEventArgs)
        Dim a As Int16
        Dim b As Integer
        ' The y values are column widths and the x values are column left edges. Each page's table
        ' starts at (60, 60).
        x0 = 60
        y0 = 60
        y1 = 40
        y2 = 140
        ' When orbuj is True, CShort gives -1, so the widths become 140, 240, 0, 60 and 100.
        ' Otherwise they are 100, 100, 120, 110 and 110. In both cases x7 comes to 780, for
        ' example 60+40+140+100+100+120+110+110 = 780, which is the right edge the time label is
        ' aligned to.
        y3 = 100 - 40 * CShort(orbuj)
        y4 = 100 - 140 * CShort(orbuj)
        y5 = 120 + 120 * CShort(orbuj)
        y6 = 110 + 50 * CShort(orbuj)
        y7 = 110 + 10 * CShort(orbuj)
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        x4 = x3 + y4
        x5 = x4 + y5
        x6 = x5 + y6
        x7 = x6 + y7
        ramka = 20
        drukujLogo(x0 + 2, y0 - 5, graph)
        graph.DrawString(frmSzukacz.lblLeonowe.Text, fon11, New SolidBrush(Color.Black), New PointF(x0 + 40, y0 - 24))
        ' The title's width is measured so the ayanamsa label can start just after it, at width +
        ' 95.
        szerokosc = graph.MeasureString(frmSzukacz.lblLeonowe.Text, fon11).Width
        If ved Then
            graph.DrawString(frmSzukacz.lblAyanamsa.Text, fon9, Brushes.Black, New PointF(szerokosc + 95, y0 - 22))
        End If
        ' The time label is measured first so that its right end sits at x = 780.
        szerokosc = graph.MeasureString(frmSzukacz.lblCzas.Text, fon10).Width
        graph.DrawString(frmSzukacz.lblCzas.Text, fon10, New SolidBrush(Color.Black), New PointF(780 - szerokosc, y0 - 23))

        ' The row at index wierszPocz is the header slot on every page. A data row a reads grid
        ' row a-1 and is drawn at vertical offset a-wierszPocz.
        For a = wierszPocz To lp
            If a - wierszPocz = 0 Then
                ' Header cells are outlined before their text is written. Data rows do these in
                ' the opposite order.
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (a - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (a - wierszPocz), y2, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (a - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (a - wierszPocz), y4, ramka)
                graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (a - wierszPocz), y5, ramka)
                graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (a - wierszPocz), y6, ramka)
                graph.DrawRectangle(Pens.Black, x6, y0 + ramka * (a - wierszPocz), y7, ramka)

                graph.DrawString(frmSzukacz.colLP.HeaderText, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * (a - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmSzukacz.colDatajulP.HeaderText, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * (a - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmSzukacz.colDatajulK.HeaderText, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * (a - wierszPocz), y3, ramka), strings)
                graph.DrawString(frmSzukacz.colPlaneta1.HeaderText, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                ' In orbuj mode the x4 column has zero width, so its header is skipped and the x5
                ' header is the literal label instead of the aspect column's header.
                If Not orbuj Then
                    graph.DrawString(frmSzukacz.colPlaneta2.HeaderText, fon9, Brushes.Black, New Rectangle(x4, y0 + ramka * (a - wierszPocz), y5, ramka), strings)
                    graph.DrawString(frmSzukacz.colAspekt.HeaderText, fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * (a - wierszPocz), y6, ramka), strings)
                Else
                    graph.DrawString("powiąz.pl", fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * (a - wierszPocz), y6, ramka), strings)
                End If
                graph.DrawString(frmSzukacz.colPrzedział.HeaderText, fon9, Brushes.Black, New Rectangle(x6, y0 + ramka * (a - wierszPocz), y7, ramka), strings)
            Else
                ' Cells 0 to 2 print in the first three columns in both modes. What follows
                ' depends on orbuj.
                graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(0).Value.ToString, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * (a - wierszPocz), y1, ramka), strings)
                graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(1).Value.ToString, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * (a - wierszPocz), y2, ramka), strings)
                graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(2).Value.ToString, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * (a - wierszPocz), y3, ramka), strings)
                If Not orbuj Then
                    graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(4).Value.ToString, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                    ' White is the default, so monochrome printing does no fill and leaves the
                    ' text black.
                    kolor = Brushes.White
                    If Not wydruk_mono Then
                        ' kolor changes only for yellow, red or lime backgrounds; any other colour
                        ' leaves the white brush.
                        barwa = frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(5).Style.BackColor
                        If barwa = Color.Yellow Then
                            kolor = Brushes.Yellow
                        ElseIf barwa = Color.Red Then
                            kolor = Brushes.Red
                        ElseIf barwa = Color.Lime Then
                            kolor = Brushes.Lime
                        End If
                        ' The fill is drawn before the text and the borders so that neither is
                        ' covered by it.
                        graph.FillRectangle(kolor, New Rectangle(x4, y0 + ramka * (a - wierszPocz), y5, ramka))
                    End If
                    ' Text on a red fill is written in white so it stays readable. Every other
                    ' case, including monochrome, uses black.
                    If kolor Is Brushes.Red Then
                        graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(5).Value.ToString, fon9, Brushes.White, New Rectangle(x4, y0 + ramka * (a - wierszPocz), y5, ramka), strings)
                    Else
                        graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(5).Value.ToString, fon9, Brushes.Black, New Rectangle(x4, y0 + ramka * (a - wierszPocz), y5, ramka), strings)
                    End If
                    graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(6).Value.ToString, fon49, Brushes.Black, New Rectangle(x5, y0 + ramka * (a - wierszPocz), y6, ramka), strings)
                    graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(7).Value.ToString, fon49, Brushes.Black, New Rectangle(x6, y0 + ramka * (a - wierszPocz), y7, ramka), strings)
                Else
                    ' In orbuj mode the fourth column shows cell 3. A blue cell background is
                    ' printed as a blue fill with white text.
                    barwa = frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Style.BackColor
                    wiersz = frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString
                    If Not wydruk_mono And barwa = Color.Blue Then
                        graph.FillRectangle(Brushes.Blue, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka))
                        ' The font steps down with text length. For example, 22 characters give
                        ' fon78, and 25 or more give fon77 on a blue cell.
                        If Len(wiersz) < 21 Then
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon79, Brushes.White, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        ElseIf Len(wiersz) < 25 Then
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon78, Brushes.White, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        Else
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon77, Brushes.White, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        End If
                    Else
                        ' Without the blue highlight there is one more step. For example, 27
                        ' characters give fon77 and 29 or more give fon76.
                        If Len(wiersz) < 21 Then
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon79, Brushes.Black, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        ElseIf Len(wiersz) < 25 Then
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon78, Brushes.Black, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        ElseIf Len(wiersz) < 29 Then
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon77, Brushes.Black, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        Else
                            graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(3).Value.ToString, fon76, Brushes.Black, New Rectangle(x3, y0 + ramka * (a - wierszPocz), y4, ramka), strings)
                        End If
                    End If
                    ' Spaces are removed from cell 6 before printing. For example, "1 2 3" becomes
                    ' "123", which has 3 characters, so fon49 is chosen. Exactly 5 characters give
                    ' fon47, and 6 or more give fon46.
                    wyraz = vbNullString
                    wiersz = frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(6).Value.ToString
                    For b = 1 To Len(wiersz)
                        If Mid(wiersz, b, 1) <> " " Then wyraz = wyraz & Mid(wiersz, b, 1)
                    Next
                    If Len(wyraz) < 5 Then
                        graph.DrawString(wyraz, fon49, Brushes.Black, New Rectangle(x5, y0 + ramka * (a - wierszPocz), y6, ramka), strings)
                    ElseIf Len(wyraz) < 6 Then
                        graph.DrawString(wyraz, fon47, Brushes.Black, New Rectangle(x5, y0 + ramka * (a - wierszPocz), y6, ramka), strings)
                    Else
                        graph.DrawString(wyraz, fon46, Brushes.Black, New Rectangle(x5, y0 + ramka * (a - wierszPocz), y6, ramka), strings)
                    End If
                    graph.DrawString(frmSzukacz.dgvSzukPlanet.Rows(a - 1).Cells(7).Value.ToString, fon9, Brushes.Black, New Rectangle(x6, y0 + ramka * (a - wierszPocz), y7, ramka), strings)
                End If
                ' Borders are drawn after the fill and the text so the outlines stay on top.
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (a - wierszPocz), y1, ramka)
                graph.DrawRectangle(Pens.Black, x1, y0 + ramka * (a - wierszPocz), y2, ramka)
                graph.DrawRectangle(Pens.Black, x2, y0 + ramka * (a - wierszPocz), y3, ramka)
                graph.DrawRectangle(Pens.Black, x3, y0 + ramka * (a - wierszPocz), y4, ramka)
                graph.DrawRectangle(Pens.Black, x4, y0 + ramka * (a - wierszPocz), y5, ramka)
                graph.DrawRectangle(Pens.Black, x5, y0 + ramka * (a - wierszPocz), y6, ramka)
                graph.DrawRectangle(Pens.Black, x6, y0 + ramka * (a - wierszPocz), y7, ramka)
            End If
            ' wydruk is cleared on every row and becomes True only when the loop leaves through a
            ' page break. The code after the loop relies on this to tell a break apart from the
            ' end of the data.
            wydruk = False
            ' With y0 = 60 and ramka = 20, the break happens at offset 53, since 60+1060 = 1120 >
            ' 1100. A page therefore holds the header plus 53 data rows, and the row that triggers
            ' the break has already been drawn.
            If y0 + ramka * (a - wierszPocz) > 1100 Then
                nrStrony = nrStrony + 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
                graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (a - wierszPocz) + ramka + 3))
                epri.HasMorePages = True
                wydruk = True
                ' The next page puts its header at index a, so the data resumes at a+1 and row a
                ' is not printed twice.
                wierszPocz = a
                Exit For
            Else
                epri.HasMorePages = False
                ' ij records the last row drawn, so the closing copy line can be placed just below
                ' it.
                ij = a
            End If
        Next
        ' The last page of a multi-page job still gets its page number. When nrStrony is still
        ' zero, the job fit on one page, and only the copy line is printed, with no number.
        If nrStrony > 0 And Not wydruk Then
            nrStrony = nrStrony + 1
            graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
            epri.HasMorePages = False
        ElseIf Not wydruk Then
            graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (ij - wierszPocz) + ramka + 3))
        End If
    End Sub

    '------------------------------------------------------------------------------------

    Private Sub zacma(ByVal graph As Graphics)
        Dim a As Int16
        ' CInt(True) is -1, so when aw = "6" x0 is 50 and y4 is 120. Otherwise x0 is 70 and y4 is
        ' 100.
        x0 = 70 + 20 * CInt(aw = "6")
        y0 = 70
        ramka = 20
        y1 = 30
        y2 = 150
        y3 = 70
        y4 = 100 - 20 * CInt(aw = "6")
        y5 = 120
        x1 = x0 + y1
        x2 = x1 + y2
        x3 = x2 + y3
        x4 = x3 + y4
        ' The three columns at x3, x4 and x5 all share the width y4.
        x5 = x4 + y4
        x6 = x5 + y4
        If aw = "6" Then
            drukujLogo(130, 63, graph)
            graph.DrawString(frmZacmienia.lblFazy1.Text, fon12, New SolidBrush(Color.Black), New PointF(170, 40))
            graph.DrawString(frmZacmienia.lblFazy2.Text, fon12, New SolidBrush(Color.Black), New PointF(550, 40))
        Else
            drukujLogo(70, 63, graph)
            graph.DrawString(frmZacmienia.lblFazy1.Text, fon12, New SolidBrush(Color.Black), New PointF(105, 40))
            graph.DrawString(frmZacmienia.lblFazy2.Text, fon12, New SolidBrush(Color.Black), New PointF(475, 40))
        End If
        ' The ayanamsa label starts at 550 when aw = "6" and at 475 otherwise.
        If ved Then graph.DrawString(frmZacmienia.lblAyanamsa.Text, fon10, New SolidBrush(Color.Black), New PointF(475 - 75 * CInt(aw = "6"), 20))
        ' No page-break check is made, so rows 0 to lpzac are all drawn on this one page. Row 0 is
        ' the header, and row a reads grid row a-1.
        For a = 0 To lpzac
            If a = 0 Then
                graph.DrawString(frmZacmienia.colId1.HeaderText, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * a, y1, ramka), strings)
                graph.DrawString(frmZacmienia.colData1.HeaderText, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * a, y2, ramka), strings)
                graph.DrawString(frmZacmienia.colCzas.HeaderText, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * a, y3, ramka), strings)
                graph.DrawString(frmZacmienia.colZac1.HeaderText, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * a, y4, ramka), strings)
                graph.DrawString(frmZacmienia.colzac2.HeaderText, fon9, Brushes.Black, New Rectangle(x4, y0 + ramka * a, y4, ramka), strings)
                graph.DrawString(frmZacmienia.colZac3.HeaderText, fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * a, y4, ramka), strings)
                graph.DrawString(frmZacmienia.colPozycja.HeaderText, fon9, Brushes.Black, New Rectangle(x6, y0 + ramka * a, y5, ramka), strings)
            Else
                If Not wydruk_mono Then
                    ' The row's default back colour is mapped to a print brush, and each value of
                    ' aw has its own mapping. Any colour with no match prints as white. In
                    ' monochrome mode nothing is filled.
                    barwa = frmZacmienia.dgvTabela.Rows(a - 1).DefaultCellStyle.BackColor
                    If aw = "6" Then
                        If barwa = Color.FromArgb(152, 152, 152) Then
                            kolor = Brushes.Gainsboro
                        ElseIf barwa = Color.FromArgb(196, 191, 185) Then
                            kolor = Brushes.Silver
                        ElseIf barwa = Color.FromArgb(225, 142, 74) Then
                            kolor = Brushes.LightSalmon
                        Else
                            kolor = Brushes.White
                        End If
                    Else
                        If barwa = Color.FromArgb(255, 255, 128) Then
                            kolor = New SolidBrush(Color.FromArgb(255, 255, 128))
                        ElseIf barwa = Color.Gold Then
                            kolor = Brushes.Gold
                        ElseIf barwa = Color.Silver Then
                            kolor = Brushes.Gainsboro
                        Else
                            kolor = Brushes.White
                        End If
                    End If
                    ' All seven cells are filled before the text and the borders, so the whole row
                    ' shares the colour under its outlines.
                    graph.FillRectangle(kolor, New Rectangle(x0, y0 + ramka * a, y1, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x1, y0 + ramka * a, y2, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x2, y0 + ramka * a, y3, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x3, y0 + ramka * a, y4, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x4, y0 + ramka * a, y4, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x5, y0 + ramka * a, y4, ramka))
                    graph.FillRectangle(kolor, New Rectangle(x6, y0 + ramka * a, y5, ramka))
                End If

                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(0).Value.ToString, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * a, y1, ramka), strings)
                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(1).Value.ToString, fon9, Brushes.Black, New Rectangle(x1, y0 + ramka * a, y2, ramka), strings)
                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(2).Value.ToString, fon9, Brushes.Black, New Rectangle(x2, y0 + ramka * a, y3, ramka), strings)
                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(3).Value.ToString, fon9, Brushes.Black, New Rectangle(x3, y0 + ramka * a, y4, ramka), strings)
                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(4).Value.ToString, fon9, Brushes.Black, New Rectangle(x4, y0 + ramka * a, y4, ramka), strings)
                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(5).Value.ToString, fon9, Brushes.Black, New Rectangle(x5, y0 + ramka * a, y4, ramka), strings)
                graph.DrawString(frmZacmienia.dgvTabela.Rows(a - 1).Cells(6).Value.ToString, fon49, Brushes.Black, New Rectangle(x6, y0 + ramka * a, y5, ramka), strings)

            End If
            graph.DrawRectangle(Pens.Black, x0, y0 + ramka * a, y1, ramka)
            graph.DrawRectangle(Pens.Black, x1, y0 + ramka * a, y2, ramka)
            graph.DrawRectangle(Pens.Black, x2, y0 + ramka * a, y3, ramka)
            graph.DrawRectangle(Pens.Black, x3, y0 + ramka * a, y4, ramka)
            graph.DrawRectangle(Pens.Black, x4, y0 + ramka * a, y4, ramka)
            graph.DrawRectangle(Pens.Black, x5, y0 + ramka * a, y4, ramka)
            graph.DrawRectangle(Pens.Black, x6, y0 + ramka * a, y5, ramka)
        Next
        ' The copy line sits just below the last row. For example, lpzac = 10 gives 70+200+21 =
        ' 291. The literal 20 here must stay equal to ramka.
        graph.DrawString(frmZacmienia.lblCopy.Text, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + 20 * lpzac + 21))
        graph.DrawString("Uwaga: pozycja zodiakalna uwzględnia refrakcję atmosferyczną", fon9, New SolidBrush(Color.Black), New PointF(x0, y0 + 20 * lpzac + 51))
    End Sub

End Class
