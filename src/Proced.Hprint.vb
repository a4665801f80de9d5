' Draws dashed, dotted and solid lines, images, text and filled rectangles onto a supplied
' Graphics surface. Each element can also be logged as a comma-separated record to the file
' numbered druknum1. Every routine first shifts the caller's coordinates into the area selected by
' AktForm, then multiplies them by skalaX/skalaY when lupka is set. Pens and brushes live in the
' shared pisak and mazak fields, and each call disposes the previous one before creating its own.
' hObraz sets the shared text cursor fnhpos/fnhcsrlin from grid coordinates, and hprint advances
' that cursor and converts it back to kolumna and wiersz.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Printing


Partial Module Proced
    ''' <summary>
    ''' Draws a dashed line. When kolor is 0 the color is forced to black first, so both the line
    ''' and its record use black.
    ''' </summary>
    Public Sub hlinprzer(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double, ByVal graph As Graphics)

        If kolor = 0 Then barwa = Color.Black
        ' VB converts True to -1, so subtracting 600 times (AktForm > 2) shifts x right by 600 for
        ' AktForm 3 and 4 and leaves it unshifted for 1 and 2. The fixed 7 is added in every case.
        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)

        ' The vertical offset is 11 for AktForm 1 and 3, plus 462.5 for 2, and minus 462.5 for 4.
        ' Other AktForm values get only the x shift. For example, AktForm 4 with (10, 500) becomes
        ' (617, 48.5).
        If AktForm = 1 Or AktForm = 3 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11
            n2 = n2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11
            n2 = n2 - 462.5 + 11
        End If


        ' Scaling happens after the shift, so the offsets are scaled as well.
        If lupka = True Then
            m1 = m1 * skalaX
            m2 = m2 * skalaX
            n1 = n1 * skalaY
            n2 = n2 * skalaY
        End If
        ' The previous shared pen is disposed here, and the new one stays alive until the next
        ' drawing call replaces it.
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New Pen(barwa, grubosc)
        pisak.DashStyle = Drawing2D.DashStyle.Dash
        ' CInt rounds halves to even, so a y of 48.5 draws at 48.
        graph.DrawLine(pisak, CInt(m1), CInt(n1), CInt(m2), CInt(n2))
        ' A record is written only when odkryj is not "ciagly", druknum1 is positive, and neither
        ' drukuj nor lupa is set. Sphere mode with grafik, and "pomoc" mode, draw without
        ' recording.
        If odkryj <> "ciagly" And druknum1 > 0 And drukuj = False And lupa = False Then
            If (horoskop = "sfera" And grafik = True) Or horoskop = "pomoc" Then
            Else
                ' The fields are tag, x1, y1, x2, y2, R, G, B and width. And binds tighter than
                ' Or, and drukuj is already False here, so the Boolean multiplier adds bmtx/bmty
                ' when lw is "v" with jestastro, or when orient is set. Str gives non-negative
                ' numbers a leading space.
                Print(druknum1, "linprzer," & Str(m1 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n1 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(m2 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n2 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(grubosc) & vbCrLf)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as hlinprzer but uses a dotted pen and the "lindot" record tag.
    ''' </summary>
    Public Sub hlindot(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double, ByVal graph As Graphics)

        If kolor = 0 Then barwa = Color.Black

        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)


        If AktForm = 1 Or AktForm = 3 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11
            n2 = n2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11
            n2 = n2 - 462.5 + 11
        End If
        If lupka = True Then
            m1 = m1 * skalaX
            m2 = m2 * skalaX
            n1 = n1 * skalaY
            n2 = n2 * skalaY
        End If
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New Pen(barwa, grubosc)
        pisak.DashStyle = Drawing2D.DashStyle.Dot
        graph.DrawLine(pisak, CInt(m1), CInt(n1), CInt(m2), CInt(n2))
        If odkryj <> "ciagly" And druknum1 > 0 And drukuj = False And lupa = False Then
            If (horoskop = "sfera" And grafik = True) Or horoskop = "pomoc" Then
            Else
                Print(druknum1, "lindot," & Str(m1 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n1 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(m2 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n2 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(grubosc) & vbCrLf)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws a solid line. Unlike the dashed and dotted variants it does not force black when kolor
    ''' is 0, and its pen width is grubosc times skalaF.
    ''' </summary>
    Public Sub hline(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double, ByVal graph As Graphics)

        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)

        If AktForm = 1 Or AktForm = 3 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11
            n2 = n2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11
            n2 = n2 - 462.5 + 11
        End If
        If lupka = True Then
            m1 = m1 * skalaX
            m2 = m2 * skalaX
            n1 = n1 * skalaY
            n2 = n2 * skalaY
        End If
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New Pen(barwa, grubosc * skalaF)
        graph.DrawLine(pisak, CInt(m1), CInt(n1), CInt(m2), CInt(n2))
        If odkryj <> "ciagly" And druknum1 > 0 And lupa = False And drukuj = False Then
            ' Besides the usual exclusions, nothing is recorded when lw is "v" with blokujMysze
            ' "klik", or in "taniec" mode.
            If (lw = "v" And blokujMysze = "klik") Then
            Else
                If (horoskop = "sfera" And grafik = True Or horoskop = "taniec" Or horoskop = "pomoc") Then
                Else
                    ' The record stores the plain grubosc, not the skalaF-multiplied width used
                    ' for drawing.
                    Print(druknum1, "line," & Str(m1 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n1 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(m2 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n2 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(grubosc) & vbCrLf)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Draws the image file at sciezka with its top-left corner at grid row y0 and column x0,
    ''' scaled by z0. It leaves fnhpos/fnhcsrlin at that corner, so following hprint output starts
    ''' there.
    ''' </summary>
    Public Sub hObraz(ByVal sciezka As String, ByVal y0 As Single, ByVal x0 As Single, ByVal z0 As Single, ByVal graph As Graphics)


        ' The grid maps to pixels at 7 per column and 5.5 per row, plus one row. AktForm 2 moves
        ' down 84 rows and 3 moves right 600. AktForm 4 moves up 84 rows and moves right 600 only
        ' when trans is False. Other AktForm values keep the previous cursor. Example: AktForm 1
        ' with y0 = 10 and x0 = 3 gives (21, 60.5).
        If AktForm = 1 Then
            fnhpos = x0 * 7
            fnhcsrlin = y0 * 5.5 + 5.5
        ElseIf AktForm = 2 Then
            fnhpos = x0 * 7
            fnhcsrlin = (y0 + 84) * 5.5 + 5.5
        ElseIf AktForm = 3 Then
            fnhpos = x0 * 7 + 600
            fnhcsrlin = y0 * 5.5 + 5.5
        ElseIf AktForm = 4 Then
            fnhpos = x0 * 7 - 600 * (trans = False)
            fnhcsrlin = (y0 - 84) * 5.5 + 5.5
        End If

        Dim skala As Single
        If lupka = True Then
            fnhpos = fnhpos * skalaX
            fnhcsrlin = fnhcsrlin * skalaY
            ' Both dimensions use skalaX, so the picture keeps its aspect ratio under
            ' magnification.
            skala = z0 * skalaX
        Else
            skala = z0
        End If

        ' The bitmap is loaded from disk on each call and released by Using right after drawing. A
        ' missing file makes the Bitmap constructor throw.
        Using previewBmp As New Bitmap(sciezka)
            graph.DrawImage(CType(previewBmp, Image), fnhpos, fnhcsrlin, (previewBmp.Width * skala), CType((previewBmp.Height * skala), Single))
        End Using

        ' This recording ignores odkryj and the sfera and lw exclusions; only "pomoc" is skipped.
        ' The bmtx/bmty offset here depends on orient alone, and the path is written as given.
        If druknum1 > 0 And drukuj = False And lupa = False And horoskop <> "pomoc" Then
            Print(druknum1, "obraz," & sciezka & "," & Str(fnhpos - bmtx * (orient = True And drukuj = False)) & "," & Str(fnhcsrlin - bmty * (orient = True And drukuj = False)) & "," & Str(skala) & vbCrLf)
        End If

    End Sub
    ''' <summary>
    ''' Draws tekst at the shared cursor fnhpos/fnhcsrlin using fontName, fontSize, fontStyl and
    ''' barwa. It records the text, then moves the cursor past the text or to the next line.
    ''' </summary>
    Public Sub hprint(ByVal tekst As String, ByVal graph As Graphics)
        Dim i As Short
        Dim ss As String = tekst
        Dim fi As Font = New Font(fontName, fontSize, fontStyl, GraphicsUnit.Point)
        Dim pedzel As New SolidBrush(barwa)

        ' For fonts whose name starts with "Astrolog", only the first character is used, so the
        ' loop runs once. Its record encodes comma, double quote and space as "pr", "cu" and "sp",
        ' so those characters never appear raw in the comma-separated line.
        If Len(tekst) > 0 And Left(fontName, 8) = "Astrolog" Then
            If Len(tekst) > 1 Then tekst = Left(tekst, 1)
            For i = 1 To Len(tekst)
                ss = Mid(tekst, i, 1)
                If ss = "" Or ss = Chr(13) Or ss = vbCrLf Or ss = vbNewLine Then
                    graph.DrawString(vbCrLf, fi, pedzel, New PointF(fnhpos, fnhcsrlin))
                    ' The line advance is 15 times skalaY when fontSize divided by skalaF exceeds
                    ' 8, and 13 times skalaY otherwise. For example, fontSize 10 with skalaF 1
                    ' advances 15. The column resets to 7 times skalaX.
                    If fontSize / skalaF > 8 Then
                        fnhcsrlin = fnhcsrlin + 15 * skalaY
                    Else
                        fnhcsrlin = fnhcsrlin + 13 * skalaY
                    End If
                    fnhpos = 7 * skalaX
                Else
                    graph.DrawString(ss, fi, pedzel, New PointF(fnhpos, fnhcsrlin))

                    Dim generujSize As SizeF = graph.MeasureString(tekst, fi)
                    Dim tekst1 As String
                    If ss = Chr(44) Then
                        tekst1 = "pr"
                    ElseIf ss = Chr(34) Then
                        tekst1 = "cu"
                    ElseIf ss = " " Then
                        tekst1 = "sp"
                    Else
                        tekst1 = ss
                    End If

                    If odkryj <> "ciagly" And druknum1 > 0 And lupa = False And drukuj = False Then
                        If (lw = "v" And blokujMysze = "klik") Then
                        Else
                            If (horoskop = "sfera" And grafik = True Or horoskop = "pomoc") Then
                            Else
                                Print(druknum1, "print," & tekst1 & "," & fontName & "," & Str(fontSize) & "," & Str(fontStyl) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(fnhpos - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(fnhcsrlin - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & vbCrLf)

                            End If
                        End If
                    End If

                    ' The cursor moves right by the measured width of the single drawn character.
                    fnhpos = fnhpos + generujSize.Width
                End If
            Next i
        Else
            ' An empty string only performs a line advance and writes no record.
            If Len(tekst) = 0 Then
                graph.DrawString(vbCrLf, fi, pedzel, New PointF(fnhpos, fnhcsrlin))
                If fontSize / skalaF > 8 Then
                    fnhcsrlin = fnhcsrlin + 15 * skalaY
                Else
                    fnhcsrlin = fnhcsrlin + 13 * skalaY
                End If
                fnhpos = 7 * skalaX
            Else
                ' The whole string is drawn in one call. The loop below splits it at carriage
                ' returns into separate records, each logged at the cursor position reached by
                ' then.
                graph.DrawString(tekst, fi, pedzel, New PointF(fnhpos, fnhcsrlin))
                Dim tekst2 As String = ""
                For i = 1 To Len(tekst)
                    ss = Mid(tekst, i, 1)
                    ' In record text, commas become a backquote and spaces a tilde. Line feeds are
                    ' dropped, so CR LF counts as a single break.
                    If ss = Chr(44) Then
                        tekst2 = tekst2 & "`"
                    ElseIf ss = " " Then
                        tekst2 = tekst2 & "~"
                    ElseIf ss = Chr(10) Then
                    ElseIf ss = Chr(13) Or ss = vbCrLf Or ss = vbNewLine Then
                        If odkryj <> "ciagly" And druknum1 > 0 And drukuj = False And lupa = False And Not (lw = "v" And blokujMysze = "klik") Then
                            If (horoskop = "sfera" And grafik = True) Or horoskop = "pomoc" Then
                            Else
                                Print(druknum1, "print," & tekst2 & "," & fontName & "," & Str(fontSize) & "," & Str(fontStyl) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(fnhpos - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(fnhcsrlin - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & vbCrLf)
                            End If
                        End If
                        If fontSize / skalaF > 8 Then
                            fnhcsrlin = fnhcsrlin + 15 * skalaY
                        Else
                            fnhcsrlin = fnhcsrlin + 13 * skalaY
                        End If
                        fnhpos = 7 * skalaX
                        tekst2 = ""
                    Else
                        tekst2 = tekst2 & ss
                    End If
                Next i

                ' The text after the last carriage return is recorded here; with no carriage
                ' return, that is the whole string.
                If odkryj <> "ciagly" And druknum1 > 0 And lupa = False And drukuj = False Then
                    If (lw = "v" And blokujMysze = "klik") Then
                    Else
                        If (horoskop = "sfera" And grafik = True) Or horoskop = "pomoc" Then
                        Else
                            Print(druknum1, "print," & tekst2 & "," & fontName & "," & Str(fontSize) & "," & Str(fontStyl) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(fnhpos - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(fnhcsrlin - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & vbCrLf)
                        End If
                    End If
                End If
                ' The advance uses the width of the entire original string, added to the column
                ' reached after any line breaks above.
                Dim generujSize1 As SizeF = graph.MeasureString(tekst, fi)
                fnhpos = (fnhpos + generujSize1.Width)
            End If
        End If

        ' Converts the cursor back to grid units, inverting hObraz's mapping. For example,
        ' fnhcsrlin 60.5 with skalaY 1 gives row 10. AktForm 2 removes its 84-row shift and
        ' AktForm 3 its 600-pixel shift.
        kolumna = fnhpos / 7 / skalaX
        wiersz = (fnhcsrlin / 5.5 / skalaY) - 1
        If AktForm = 2 Then wiersz = wiersz - 84
        If AktForm = 3 Then kolumna = kolumna - 600 / 7
        pedzel.Dispose()
        fi.Dispose()
    End Sub
    ''' <summary>
    ''' Fills a rectangle after the same AktForm shift and lupka scaling as the line routines.
    ''' </summary>
    Public Sub hprostokatpelny(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double, ByVal graph As Graphics)

        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)


        If AktForm = 1 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11
            n2 = n2 + 462.5 + 11
        ElseIf AktForm = 3 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11
            n2 = n2 - 462.5 + 11
        End If


        If lupka = True Then
            m1 = m1 * skalaX
            m2 = m2 * skalaX
            n1 = n1 * skalaY
            n2 = n2 * skalaY
        End If
        If mazak IsNot Nothing Then mazak.Dispose()
        ' When kolor is 0 the fill is white, but the record still carries barwa's components.
        If kolor = 0 Then
            mazak = New SolidBrush(Color.White)
        Else
            mazak = New SolidBrush(barwa)
        End If
        ' The size uses absolute differences, but the corner is always (m1, n1). So transformed
        ' points (100, 50) and (40, 80) fill x from 100 to 160 and y from 50 to 80.
        Dim prostokat As Rectangle = New Rectangle(CInt(m1), CInt(n1), CInt(Math.Abs(m2 - m1)), CInt(Math.Abs(n2 - n1)))
        graph.FillRectangle(mazak, prostokat)


        ' The record fields are tag, both corners, R, G and B, with no width field.
        If odkryj <> "ciagly" And druknum1 > 0 And drukuj = False And lupa = False Then
            If (horoskop = "sfera" And grafik = True) Or horoskop = "pomoc" Then

            Else
                'prostokat
                Print(druknum1, "prostokatpelny," & Str(m1 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n1 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(m2 - bmtx * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(n2 - bmty * (lw = "v" And jestastro = True Or orient = True And drukuj = False)) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & vbCrLf)
            End If
        End If

    End Sub
End Module
