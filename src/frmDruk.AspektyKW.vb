' Prints one page of an aspect table onto a print page's graphics, using the grid and labels of
' one of two forms: frmAspektyK when Deklar.kw is 2, and frmAspektyW otherwise. The single method
' lays out the column x positions, draws a heading line and logo, and then walks grid rows from
' the shared field wierszPocz. When a page fills up, it stores where to resume and sets
' HasMorePages. Because wierszPocz, nrStrony, wydruk and Deklar.ij live outside the method, each
' later PrintPage call continues from the row the previous call stopped at. Page numbering and the
' Deklar.copy line are written only at a page break or on the last page.
Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expected to run once per PrintPage event. It returns nothing and reports through
    ''' epri.HasMorePages and the shared paging fields. Row slot n on a page is drawn at y0 +
    ''' ramka*(n - wierszPocz), so the first slot is always the column header row.
    ''' </summary>
    Private Sub aspektyKW(ByVal graph As Graphics, ByVal epri As System.Drawing.Printing.PrintPageEventArgs)
        ' Layout constants: ramka is the row height, y1 and y2 are the date and cell widths of the
        ' 8-column table, and y3, y4 and y5 are the date, cell and separator widths of the
        ' 28-column table.
        x0 = 20
        y0 = 50
        ramka = 20
        y1 = 90
        y2 = 87
        y3 = 40
        y4 = 27
        y5 = 2
        x1 = 0
        If Deklar.kw = 2 Then
            x(1) = x0 + y3
            ' In VB, CShort(True) is -1, so each step adds y4 (27), except at column 17, which
            ' adds only y5 (2). With x(1) = 60, this gives x(16) = 465, x(17) = 467 and x(28) =
            ' 764, making column 16 a thin separator.
            For i11 As Short = 2 To 28
                x(i11) = x(i11 - 1) - y5 * CShort(i11 = 17) - y4 * CShort(i11 <> 17)
            Next
            ' The heading line is built left to right, and szer accumulates measured widths so
            ' each label starts where the previous one ended. For example, widths of 120 and 200
            ' put lblAspekt1 at x = 56 + 320 = 376.
            graph.DrawString(frmAspektyK.lblAspekt.Text, fon11, Brushes.Black, New PointF(56, 15))
            wiersz = frmAspektyK.lblAspekt.Text
            szerokosc = graph.MeasureString(wiersz, fon11).Width
            szer = szerokosc
            graph.DrawString(frmAspektyK.lblPlanety.Text, fon40, Brushes.Black, New PointF(56 + szer, 16))
            wiersz = frmAspektyK.lblPlanety.Text
            szerokosc = graph.MeasureString(wiersz, fon40).Width
            szer = szer + szerokosc
            ' The key label is appended only when Deklar.lw is "o".
            If Deklar.lw = "o" Then
                graph.DrawString(frmAspektyK.lblAspekt1.Text & "  " & frmAspektyK.lblKlucz.Text, fon11, Brushes.Black, New PointF(56 + szer, 15))
            Else
                graph.DrawString(frmAspektyK.lblAspekt1.Text, fon11, Brushes.Black, New PointF(56 + szer, 15))
            End If
            graph.DrawString(frmAspektyK.lblOsoba.Text, fon11, Brushes.Black, New PointF(20, 33))
            graph.DrawString(frmAspektyK.lblData.Text, fon11, Brushes.Black, New PointF(580, 33))
            ' Adds only lblAspekt1's width, not the key's, then decides where the ayanamsa label
            ' fits.
            If Deklar.ved = True Then
                If Deklar.lw = "o" Then
                    wiersz = frmAspektyK.lblAspekt1.Text
                Else
                    wiersz = frmAspektyK.lblAspekt1.Text
                End If
                szerokosc = graph.MeasureString(wiersz, fon11).Width
                szer = szer + szerokosc
                ' If the heading ends left of x = 580, the label goes at the fixed right position
                ' (580, 18); otherwise it follows the heading text, lower at y = 23.
                If 56 + szer < 580 Then
                    graph.DrawString(frmAspektyK.lblAyanamsa.Text, fon8, Brushes.Black, New PointF(580, 18))
                Else
                    graph.DrawString(frmAspektyK.lblAyanamsa.Text, fon8, Brushes.Black, New PointF(56 + szer, 23))
                End If
            End If
            ' The logo is raised 12 units in every layout except the lw = "f" one.
            Call drukujLogo(x0, y0 - 12, graph)
        Else
            ' The 8 cells are equally spaced: x(1) = 110 and x(8) = 110 + 7*87 = 719, so the right
            ' table edge is at 806.
            x(1) = x0 + y1
            For i10 As Short = 2 To 8
                x(i10) = x(i10 - 1) + y2
            Next
            ' With lw = "f", the heading labels go at fixed positions and are not measured.
            If Deklar.lw = "f" Then
                graph.DrawString(frmAspektyW.lblAspekt.Text, fon11, Brushes.Black, New PointF(56, 27))
                graph.DrawString(frmAspektyW.lblPlanety.Text, fon40, Brushes.Black, New PointF(265, 28))
                graph.DrawString(frmAspektyW.lblData.Text, fon11, Brushes.Black, New PointF(580, 27))
                If Deklar.ved = True Then
                    graph.DrawString(frmAspektyW.lblAyanamsa.Text, fon8, Brushes.Black, New PointF(580, 17))
                End If
                Call drukujLogo(x0, y0, graph)
            Else
                ' Same left-to-right measuring as in the other table, with x1 holding where the
                ' planets label starts.
                graph.DrawString(frmAspektyW.lblAspekt.Text, fon11, Brushes.Black, New PointF(56, 14))
                wiersz = frmAspektyW.lblAspekt.Text
                szerokosc = graph.MeasureString(wiersz, fon11).Width
                graph.DrawString(frmAspektyW.lblPlanety.Text, fon40, Brushes.Black, New PointF(56 + szerokosc, 15))
                x1 = 56 + szerokosc
                wiersz = frmAspektyW.lblPlanety.Text
                szerokosc = graph.MeasureString(wiersz, fon40).Width
                If Deklar.lw = "o" Then
                    graph.DrawString(frmAspektyW.lblAspekt1.Text & "  " & frmAspektyW.lblKlucz.Text, fon11, Brushes.Black, New PointF(x1 + szerokosc, 15))
                Else
                    graph.DrawString(frmAspektyW.lblAspekt1.Text, fon11, Brushes.Black, New PointF(x1 + szerokosc, 15))
                End If
                graph.DrawString(frmAspektyW.lblOsoba.Text, fon11, Brushes.Black, New PointF(20, 33))
                ' CShort(Deklar.rw = 1) is -1 when rw is 1, which moves the date label from x =
                ' 580 to 730.
                graph.DrawString(frmAspektyW.lblData.Text, fon11, Brushes.Black, New PointF(580 - 150 * CShort(Deklar.rw = 1), 33))
                If Deklar.ved = True Then
                    wiersz = frmAspektyW.lblAyanamsa.Text
                    szerokosc = graph.MeasureString(wiersz, fon8).Width
                    ' Subtracting the measured width from 806 right-aligns the label with the
                    ' table's right edge.
                    graph.DrawString(frmAspektyW.lblAyanamsa.Text, fon8, Brushes.Black, New PointF(806 - szerokosc, 23))
                End If
                Call drukujLogo(x0, y0 - 12, graph)
            End If
        End If
        ' Resets every cell brush to white, so colours from a previous page or row don't carry
        ' over.
        For i12 As Short = 1 To 28
            kolorek(i12) = Brushes.White
        Next
        barwa = Color.White
        If Deklar.kw <> 2 Then
            ' The loop resumes at wierszPocz, the row the previous page ended on. That row's slot
            ' is used for the header, so data continues with the next row, and slot i8 shows grid
            ' row i8 - 1.
            For i8 As Short = wierszPocz To Deklar.wiersznum
                If (i8 - wierszPocz) = 0 Then
                    graph.DrawString(frmAspektyW.colData.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i8 - wierszPocz), y1, ramka), strings)
                    For i13 As Short = 1 To 8
                        ' Column headers use fon8 for lw = "q" or planetoidyOkres and fon48
                        ' otherwise. Printed columns 1 to 8 take grid columns 2 to 9.
                        If Deklar.lw = "q" Or Deklar.horoskop = "planetoidyOkres" Then
                            graph.DrawString(frmAspektyW.dgvTabela.Columns(i13 + 1).HeaderText, fon8, Brushes.Black, New Rectangle(x(i13), y0 + ramka * (i8 - wierszPocz), y2, ramka), strings)
                        Else
                            graph.DrawString(frmAspektyW.dgvTabela.Columns(i13 + 1).HeaderText, fon48, Brushes.Black, New Rectangle(x(i13), y0 + ramka * (i8 - wierszPocz), y2, ramka), strings)
                        End If
                    Next
                Else
                    ' In mono mode no cell fill is drawn. Otherwise each cell's grid back colour
                    ' is mapped to a print brush: pale yellow stays, the green shade becomes
                    ' LightGreen, the red shade becomes LightSalmon, and any other colour becomes
                    ' white.
                    If Not Deklar.wydruk_mono Then
                        For k4 As Short = 1 To 8
                            barwa = frmAspektyW.dgvTabela.Rows(i8 - 1).Cells(k4 + 1).Style.BackColor
                            If barwa = Color.FromArgb(255, 255, 128) Then
                                kolorek(k4) = New SolidBrush(Color.FromArgb(255, 255, 128))
                            ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                                kolorek(k4) = Brushes.LightGreen
                            ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                                kolorek(k4) = Brushes.LightSalmon
                            Else
                                kolorek(k4) = Brushes.White
                            End If
                            graph.FillRectangle(kolorek(k4), New Rectangle(x(k4), y0 + ramka * (i8 - wierszPocz) + 1, y2, ramka))
                        Next k4
                    End If
                    ' A row whose default back colour is (224, 224, 224) is filled silver across
                    ' the date and all 8 cells, and its cell text is not drawn; only the date in
                    ' column 1 is written.
                    If frmAspektyW.dgvTabela.Rows(i8 - 1).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224) Then
                        graph.FillRectangle(Brushes.Silver, New Rectangle(x0, y0 + ramka * (i8 - wierszPocz), y1, ramka))
                        For i14 As Short = 1 To 8
                            graph.FillRectangle(Brushes.Silver, New Rectangle(x(i14), y0 + ramka * (i8 - wierszPocz) + 1, y2, ramka))
                        Next
                    Else
                        ' Each cell's text is reshaped by inserting or removing spaces at fixed
                        ' character positions before it is drawn. The choice depends on Deklar.kw,
                        ' lw, aw, cykl and horoskop, and the ElseIf branches are tried in order so
                        ' only the first match applies.
                        For j5 As Short = 1 To 8
                            wyraz = frmAspektyW.dgvTabela.Rows(i8 - 1).Cells(j5 + 1).Value.ToString
                            ' Text starting with three spaces skips all the reshaping and is drawn
                            ' as it is. Among the branches below, one (kw 1, leading space, no
                            ' quote at position 5) also leaves the text unchanged.
                            If Microsoft.VisualBasic.Left(wyraz, 3) <> "   " Then
                                ' For example, "1234567890" becomes " 1234567890", and then Left 4
                                ' plus Right 5 gives " 12367890", which drops the original 4th and
                                ' 5th characters.
                                If Deklar.lw = "q" And Deklar.aw = "2" And Deklar.kw = 1 Then
                                    If Microsoft.VisualBasic.Left(wyraz, 1) <> " " Then
                                        wyraz = " " & wyraz
                                    End If
                                    wyraz = Microsoft.VisualBasic.Left(wyraz, 4) & Microsoft.VisualBasic.Right(wyraz, 5)
                                ElseIf Deklar.rw = 1 And Deklar.lw = "o" And Microsoft.VisualBasic.Left(wyraz, 3) = "   " Then
                                    wyraz = " " & Trim(wyraz)
                                ElseIf Deklar.rw = 1 And Deklar.lw = "o" And Microsoft.VisualBasic.Left(wyraz, 1) <> " " Then
                                    wyraz = Microsoft.VisualBasic.Left(wyraz, 5) & " " & Microsoft.VisualBasic.Right(wyraz, 4)
                                ElseIf Deklar.kw = 1 And
                                    Microsoft.VisualBasic.Left(wyraz, 1) = " " And Mid(wyraz, 5, 1) <> """" Then
                                ElseIf Deklar.kw = 1 And Deklar.cykl = 4 And Mid(wyraz, 5, 1) = """" Then
                                    If Microsoft.VisualBasic.Left(wyraz, 1) <> " " Then
                                        wyraz = " " & Microsoft.VisualBasic.Left(wyraz, 4) & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 4)
                                    Else
                                        wyraz = Microsoft.VisualBasic.Left(wyraz, 4) & " " & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 4)
                                    End If
                                ElseIf Deklar.kw = 1 And Mid(wyraz, 4, 3) = "   " And Deklar.cykl <> 5 Then
                                    ' Removes the 5th character, so a run of three spaces at
                                    ' positions 4 to 6 becomes two. For example, "abc   xyz"
                                    ' becomes "abc  xyz".
                                    wyraz = Microsoft.VisualBasic.Left(wyraz, 4) & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 5)
                                ElseIf Deklar.kw = 1 And Deklar.cykl = 5 And Mid(wyraz, 5, 1) = """" Then
                                    If Deklar.horoskop = "tranzOkresDyr" Then
                                        wyraz = " " + Microsoft.VisualBasic.Left(wyraz, 4) & " " & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 4)
                                    Else
                                        wyraz = Microsoft.VisualBasic.Left(wyraz, 4) & " " & Microsoft.VisualBasic.Right(wyraz, 5)
                                    End If
                                ElseIf Deklar.kw = 3 And Deklar.cykl = 4 And Mid(wyraz, 7, 1) = """" And
                                    Microsoft.VisualBasic.Right(wyraz, 1) <> """" Then
                                    wyraz = Microsoft.VisualBasic.Left(wyraz, 6) & " " & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 6)
                                ElseIf Deklar.kw = 3 And Deklar.cykl = 4 And Mid(wyraz, 7, 1) = """" And
                                    Microsoft.VisualBasic.Right(wyraz, 1) = """" Then
                                    wyraz = Microsoft.VisualBasic.Left(wyraz, 5) & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 5)
                                ElseIf Deklar.kw <> 3 Or Deklar.cykl <> 4 Or Mid(wyraz, 7, 1) = """" Or
                                    Deklar.lw = "m" Then
                                    ' This inner chain covers kw 3 with a quote at position 7 or
                                    ' lw "m", and every kw other than 3. Each branch keeps a
                                    ' fixed-width head and tail of the text.
                                    If Deklar.kw = 3 And Deklar.cykl = 6 And Mid(wyraz, 7, 1) = """" Then
                                        wyraz = Microsoft.VisualBasic.Left(wyraz, 5) & " " & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 5)
                                    ElseIf Deklar.kw = 3 And Deklar.lw = "m" Then
                                        wyraz = Microsoft.VisualBasic.Left(wyraz, 5) & Microsoft.VisualBasic.Right(wyraz, 5)
                                    ElseIf Deklar.kw = 3 And Mid(wyraz, 7, 1) = """" Then
                                        wyraz = Microsoft.VisualBasic.Left(wyraz, 5) & " " & Microsoft.VisualBasic.Right(wyraz, 5)
                                    ElseIf Deklar.kw <> 3 Or Not (Deklar.horoskop = "tranzOkresDyr" Or Len(wyraz) < 7) Then
                                        If Deklar.kw = 3 Then
                                            wyraz = Microsoft.VisualBasic.Left(wyraz, 5) & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 6)
                                        Else
                                            ' For kw other than 3, a leading space is added. After
                                            ' that, with kw 1, a quote now at position 5 gets a
                                            ' space inserted before it.
                                            wyraz = " " & wyraz
                                            If Deklar.kw = 1 And Mid(wyraz, 5, 1) = """" Then
                                                wyraz = Microsoft.VisualBasic.Left(wyraz, 4) & " " & Microsoft.VisualBasic.Right(wyraz, Len(wyraz) - 4)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' The cell font depends on the mode: fon48 for lw t, o, j, m or f or
                            ' tranzOkresDyr, and fon58 for planetoidyOkres or lw q. Any other
                            ' combination draws no cell text.
                            If Deklar.lw = "t" Or Deklar.lw = "o" Or Deklar.lw = "j" Or Deklar.lw = "m" Or
                                       Deklar.horoskop = "tranzOkresDyr" Or Deklar.lw = "f" Then
                                graph.DrawString(wyraz, fon48, Brushes.Black, New Rectangle(x(j5), y0 + ramka * (i8 - wierszPocz), y2, ramka), strings1)
                            ElseIf Deklar.horoskop = "planetoidyOkres" Or Deklar.lw = "q" Then
                                graph.DrawString(wyraz, fon58, Brushes.Black, New Rectangle(x(j5), y0 + ramka * (i8 - wierszPocz), y2, ramka), strings1)
                            End If
                        Next j5
                    End If
                    ' The date column reads grid column 1 with a leading space. It is drawn after
                    ' the fills so the silver or colour fill doesn't hide it.
                    graph.DrawString(" " & frmAspektyW.dgvTabela.Rows(i8 - 1).Cells(1).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka *
                                             (i8 - wierszPocz), y1, ramka), strings1)
                End If
                ' Borders are drawn last, so that fills don't cover the grid lines.
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i8 - wierszPocz), y1, ramka)
                For j4 As Short = 1 To 8
                    graph.DrawRectangle(Pens.Black, x(j4), y0 + ramka * (i8 - wierszPocz), y2, ramka)
                Next j4
                wydruk = False
                ' The slot top passes 1100 at offset 53 (50 + 20*53 = 1110), so a page holds the
                ' header plus 53 rows. A break is taken only while rows remain.
                If y0 + ramka * (i8 - wierszPocz) > 1100 And i8 < Deklar.wiersznum Then
                    nrStrony += 1
                    graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
                    ' The copy line goes one row height plus 3 below the row just drawn.
                    graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i8 - wierszPocz) + ramka + 3))
                    epri.HasMorePages = True
                    wydruk = True
                    ' The next page restarts from this row, whose slot becomes that page's header.
                    wierszPocz = i8
                    Exit For
                End If
                ' This is cleared on every row that doesn't break, so only a break leaves it True.
                epri.HasMorePages = False
                ' Deklar.ij keeps the last drawn row so the footer after the loop can be placed
                ' under it.
                Deklar.ij = i8
            Next i8
            ' When nrStrony is already above zero, this is the last page of a multi-page print, so
            ' it gets a page number as well as the copy line. A single-page print gets only the
            ' copy line.
            If nrStrony > 0 And Not wydruk Then
                nrStrony += 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(750, 15))
                graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 3))
                epri.HasMorePages = False
            Else
                If Not wydruk Then
                    graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 3))
                End If
            End If
        Else
            ' The 28-column table follows the same paging scheme. The date column is cell 0, and
            ' cells 1 to 28 sit at x(1) to x(28).
            For i1 As Short = wierszPocz To Deklar.wiersznum
                ' Drawn first and drawn again after the fills, so the date border stays visible on
                ' silver rows.
                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i1 - wierszPocz), y3, ramka)
                If (i1 - wierszPocz) = 0 Then
                    ' The header row is always the page's first slot, so it is drawn at y0
                    ' directly.
                    graph.DrawString(frmAspektyK.colData.HeaderText, fon8, Brushes.Black, New Rectangle(x0, y0, y3, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt1.HeaderText, fon48, Brushes.Black, New Rectangle(x(1), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt2.HeaderText, fon48, Brushes.Black, New Rectangle(x(2), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt3.HeaderText, fon48, Brushes.Black, New Rectangle(x(3), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt4.HeaderText, fon48, Brushes.Black, New Rectangle(x(4), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt5.HeaderText, fon48, Brushes.Black, New Rectangle(x(5), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt6.HeaderText, fon48, Brushes.Black, New Rectangle(x(6), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt7.HeaderText, fon48, Brushes.Black, New Rectangle(x(7), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt8.HeaderText, fon48, Brushes.Black, New Rectangle(x(8), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt9.HeaderText, fon48, Brushes.Black, New Rectangle(x(9), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt10.HeaderText, fon48, Brushes.Black, New Rectangle(x(10), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt11.HeaderText, fon48, Brushes.Black, New Rectangle(x(11), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt12.HeaderText, fon48, Brushes.Black, New Rectangle(x(12), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt13.HeaderText, fon48, Brushes.Black, New Rectangle(x(13), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt14.HeaderText, fon48, Brushes.Black, New Rectangle(x(14), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colAspekt15.HeaderText, fon48, Brushes.Black, New Rectangle(x(15), y0, y4, ramka), strings)
                    ' From colAspekt16 on, the headers shift one position to x(17) to x(28), which
                    ' leaves x(16) for the separator.
                    graph.DrawString(frmAspektyK.colAspekt16.HeaderText, fon48, Brushes.Black, New Rectangle(x(17), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt17.HeaderText, fon48, Brushes.Black, New Rectangle(x(18), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt18.HeaderText, fon48, Brushes.Black, New Rectangle(x(19), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt19.HeaderText, fon48, Brushes.Black, New Rectangle(x(20), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt20.HeaderText, fon48, Brushes.Black, New Rectangle(x(21), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt21.HeaderText, fon48, Brushes.Black, New Rectangle(x(22), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt22.HeaderText, fon48, Brushes.Black, New Rectangle(x(23), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt23.HeaderText, fon48, Brushes.Black, New Rectangle(x(24), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt24.HeaderText, fon48, Brushes.Black, New Rectangle(x(25), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt25.HeaderText, fon48, Brushes.Black, New Rectangle(x(26), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt26.HeaderText, fon48, Brushes.Black, New Rectangle(x(27), y0, y4, ramka), strings)
                    graph.DrawString(frmAspektyK.colASpekt27.HeaderText, fon48, Brushes.Black, New Rectangle(x(28), y0, y4, ramka), strings)
                Else
                    ' Uses the same colour mapping as the 8-column table. Column 16, the
                    ' separator, is not filled with colour.
                    If Not Deklar.wydruk_mono Then
                        For j As Short = 1 To 28
                            barwa = frmAspektyK.dgvTabela.Rows(i1 - 1).Cells(j).Style.BackColor
                            If barwa = Color.FromArgb(255, 255, 128) Then
                                kolorek(j) = New SolidBrush(Color.FromArgb(255, 255, 128))
                            ElseIf barwa = Color.FromArgb(128, 255, 128) Then
                                kolorek(j) = Brushes.LightGreen
                            ElseIf barwa = Color.FromArgb(255, 128, 128) Then
                                kolorek(j) = Brushes.LightSalmon
                            Else
                                kolorek(j) = Brushes.White
                            End If
                            If j <> 16 Then
                                graph.FillRectangle(kolorek(j), New Rectangle(x(j), y0 + ramka *
                                         (i1 - wierszPocz), y4, ramka))
                            End If
                        Next j
                    End If
                    ' Silver rows are shaded here, but unlike the other table, their cell text is
                    ' still drawn afterwards.
                    If frmAspektyK.dgvTabela.Rows(i1 - 1).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224) Then
                        graph.FillRectangle(Brushes.Silver, New Rectangle(x0, y0 + ramka * (i1 - wierszPocz), y3, ramka))
                        For j As Short = 1 To 28
                            graph.FillRectangle(Brushes.Silver, New Rectangle(x(j), y0 + ramka * (i1 - wierszPocz) + 1, y4, ramka))
                        Next
                    End If
                    ' Cell values use fon47 and the strings1 format; the date uses fon8 and the
                    ' strings format.
                    graph.DrawString(frmAspektyK.dgvTabela.Rows(i1 - 1).Cells(0).Value.ToString, fon8, Brushes.Black, New Rectangle(x0, y0 + ramka * (i1 - wierszPocz), y3, ramka), strings)
                    For j As Short = 1 To 28
                        graph.DrawString(frmAspektyK.dgvTabela.Rows(i1 - 1).Cells(j).Value.ToString, fon47, Brushes.Black, New Rectangle(x(j), y0 + ramka * (i1 - wierszPocz), y4, ramka), strings1)
                    Next
                End If

                graph.DrawRectangle(Pens.Black, x0, y0 + ramka * (i1 - wierszPocz), y3, ramka)
                For j As Short = 1 To 28
                    If j <> 16 Then
                        graph.DrawRectangle(Pens.Black, x(j), y0 + ramka * (i1 - wierszPocz), y4, ramka)
                    Else
                        ' The separator column gets a border only y5 (2) wide.
                        graph.DrawRectangle(Pens.Black, x(j), y0 + ramka * (i1 - wierszPocz), y5, ramka)
                    End If
                Next j
                wydruk = False
                ' The threshold is the same as in the 8-column table, but this test doesn't check
                ' whether rows remain. The page number also sits at x = 740 instead of 750.
                If y0 + ramka * (i1 - wierszPocz) > 1100 Then
                    nrStrony += 1
                    graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
                    graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (i1 - wierszPocz) + ramka + 3))
                    epri.HasMorePages = True
                    wydruk = True
                    wierszPocz = i1
                    Exit For
                End If
                epri.HasMorePages = False
                ' Records the last drawn row for the trailing copy line, as in the other table.
                Deklar.ij = i1
            Next i1
            ' Uses the same end-of-print footer logic as the 8-column table: a page number only on
            ' the last page of a multi-page print, and the copy line whenever no break occurred.
            If nrStrony > 0 And Not wydruk Then
                nrStrony += 1
                graph.DrawString("Strona " & nrStrony.ToString, fon7, New SolidBrush(Color.Black), New PointF(740, 15))
                graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 3))
                epri.HasMorePages = False
            Else
                If Not wydruk Then
                    graph.DrawString(Deklar.copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + ramka * (Deklar.ij - wierszPocz) + ramka + 3))
                End If
            End If
        End If
    End Sub

End Class
