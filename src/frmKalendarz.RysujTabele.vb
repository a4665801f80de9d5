' Draws one month of the calendar grid onto the given Graphics surface, one cell per day from 1 to
' wd. Each cell sits 138 px wide and 90 px tall, placed from the weekday offset dt, and its text
' lines stack 13 px apart. Eclipses and Moon phases are drawn first in every mode. In
' "kalendarzBio" mode the cell then gets perigee/apogee, moonrise and moonset, a
' Moon-above-horizon bar, declination extremes, nodes, culmination, element bars and planting
' strips; other modes list planet entries from tabkal and aspects from tabAsp instead. The
' counters ik and wpis(s, …) carry the next free line from one step to the next, so the drawing
' order matters, and Bio mode ends with an ayanamsa line and a legend box.
Imports System.Math

Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless maluj is True. Besides painting, it writes form-level state: x0, y0, ik,
    ''' wyraz and zet are overwritten for each item, and wpis(s, 0) is left holding the number of
    ''' lines that day s used.
    ''' </summary>
    Private Sub rysujTabele(graph As System.Drawing.Graphics)
        Dim p As Rectangle
        Dim o As Integer
        ' Four one-character glyphs in element order 1 to 4, so Mid(znaczek, k, 1) picks the glyph
        ' for element k. They are the same characters the legend at the end draws for fruit, root,
        ' flower and leaf.
        Dim znaczek As String = Chr(94) & Chr(95) & Chr(92) & Chr(93)
        Dim st, mn As Integer
        Dim dl As Double
        ' duzeN paints the element that begins on a day and duzeS the element that ends there.
        ' Both start as White and keep their last value when no branch below reassigns them.
        Dim duzeN, duzeS As Brush
        Dim nowKs As Bitmap
        Dim zacS As Bitmap
        Dim zacK As Bitmap

        If maluj Then

            duzeN = System.Drawing.Brushes.White
            duzeS = System.Drawing.Brushes.White
            ' The three icons are loaded from the Kalendarz folder under the start-up path on
            ' every call. A missing file makes the Bitmap constructor throw, which stops the whole
            ' drawing.
            nowKs = New Bitmap(Application.StartupPath & "/Kalendarz/Faza0.bmp")
            zacS = New Bitmap(Application.StartupPath & "/Kalendarz/ZacmaS.bmp")
            zacK = New Bitmap(Application.StartupPath & "/Kalendarz/ZacmaK.bmp")
            p = New Rectangle(x0, y0, o, mn)
            SprawdzDzienTygodnia(d, mp, yp)
            ' dt is read right after the weekday call and drives every cell position below. A
            ' value of 0 becomes 7: in VB the comparison True converts to -1, so dt - 7 * True
            ' adds 7. The same True = -1 rule is behind every "n * (condition)" offset in this
            ' method.
            dt = dt - 7 * (dt = 0)

            ' The cell origin for day s is x0 = 138 × ((dt + s − 2) mod 7) and y0 = 90 × row. With
            ' dt = 3, day 1 gives index 2, so x0 = 276 and y0 = 0. Day 6 gives index 7, which puts
            ' it in column 0 of row 1 (x0 = 0, y0 = 90).
            For s As Short = 1 To wd
                ' ik counts the text lines already written in this cell. Each later item pushes
                ' itself down by 13 × ik.
                ik = 0

                ' tabZac column 1 holds the lunar eclipse and column 2 the solar eclipse. Row 1 is
                ' the day, row 2 the hour and row 3 the minute.
                If tabZac(1, 1) = s Or tabZac(1, 2) = s Then
                    ik = 1
                    mn = 22 : o = 22
                    x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                    y0 = 90 * Int((dt + s - 2) / 7)
                    ' The 22 × 22 icon goes to the top-right corner of the cell, at x + 117 and y
                    ' + 30.
                    p = New Rectangle(x0 + 117, y0 + 30, o, mn)
                    graph.DrawString("Zaćmienie", New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 58, y0 + 31)
                    ' Because of ElseIf, a day that matches both columns gets only the lunar icon
                    ' and text, although the red "Zaćmienie" heading is shared.
                    If tabZac(1, 1) = s Then
                        graph.DrawImage(zacK, p)
                        graph.DrawString("Księżyca", New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 38, y0 + 44)
                        ' Times are built from two-character slices of ng: value n selects
                        ' characters 2n + 1 and 2n + 2. Hour 5 therefore reads characters 11–12.
                        graph.DrawString(Mid(ng, 2 * tabZac(2, 1) + 1, 2) & ":" & Mid(ng, 2 * tabZac(3, 1) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 86, y0 + 44)
                    ElseIf tabZac(1, 2) = s Then
                        graph.DrawImage(zacS, p)
                        graph.DrawString("Słońca", New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 48, y0 + 44)
                        graph.DrawString(Mid(ng, 2 * tabZac(2, 2) + 1, 2) & ":" & Mid(ng, 2 * tabZac(3, 2) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 86, y0 + 44)
                    End If
                    ' An eclipse takes two lines, so wpis(s, 0) is set to 2. The phase loop below
                    ' skips eclipse days and cannot overwrite this.
                    wpis(s, 0) = 2
                End If

                ' Each phase entry j stores its day in row 1, hour in row 2, minute in row 3 and
                ' phase index 0–3 in row 4. Only days without an eclipse get a phase icon.
                For j As Short = 1 To lpzac
                    If zac(1, j) = s And Not tabZac(1, 1) = s And Not tabZac(1, 2) = s Then
                        ik = 1
                        ' For phase 0 the comparison is True (-1), so the size becomes 22 + 4 = 26
                        ' px; every other phase gets 22 px.
                        mn = 22 - 4 * (zac(4, j) = 0) : o = 22 - 4 * (zac(4, j) = 0)
                        ' The icon file is chosen by phase index, from Faza0.bmp to Faza3.bmp. The
                        ' Faza0 bitmap loaded earlier is replaced here.
                        nowKs = New Bitmap(Application.StartupPath & "/Kalendarz/Faza" & zac(4, j).ToString & ".bmp")
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                        y0 = 90 * Int((dt + s - 2) / 7)
                        ' The larger phase-0 icon is moved 2 px up and left, which keeps it
                        ' centred on the same spot as the 22 px icons.
                        p = New Rectangle(x0 + 117 + 2 * (zac(4, j) = 0), y0 + 30 + 2 * (zac(4, j) = 0), o, mn)
                        graph.DrawImage(nowKs, p)
                        wyraz = Mid(ng, 2 * zac(2, j) + 1, 2) & ":" & Mid(ng, 2 * zac(3, j) + 1, 2)
                        If zac(4, j) = 0 Then
                            ' The label x offsets (59, 39, 50, 33) shrink as the label text grows
                            ' longer. Phase indexes outside 0–3 draw the icon but no text.
                            graph.DrawString("Nów " & wyraz, New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 59, y0 + 31)

                        ElseIf zac(4, j) = 1 Then
                            graph.DrawString("I kwadra " & wyraz, New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 39, y0 + 31)

                        ElseIf zac(4, j) = 2 Then
                            graph.DrawString("Pełnia " & wyraz, New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 50, y0 + 31)

                        ElseIf zac(4, j) = 3 Then
                            graph.DrawString("III kwadra " & wyraz, New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 33, y0 + 31)
                        End If
                        ' This only raises wpis(s, 0) from 0 to 1, so a value already set higher
                        ' is kept.
                        If wpis(s, 0) = 0 Then wpis(s, 0) = 1
                    End If
                Next
                ' Bio mode. Every item below recomputes the cell origin from scratch, because x0
                ' and y0 were overwritten by the previous item.
                If horoskop = "kalendarzBio" Then
                    'Perygeum
                    If tabPer(1, 1) = s Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                        ' The text goes on line ik, below any eclipse or phase text, and ik then
                        ' grows by one.
                        y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                        graph.DrawString("Pg " & Mid(ng, 2 * tabPer(1, 2) + 1, 2) & ":" & Mid(ng, 2 * tabPer(1, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 54, y0 + 31)
                        ik = ik + 1
                    ElseIf tabPer(2, 1) = s Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                        y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                        ik = ik + 1
                        graph.DrawString("Pg " & Mid(ng, 2 * tabPer(2, 2) + 1, 2) & ":" & Mid(ng, 2 * tabPer(2, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 54, y0 + 31)
                    ElseIf tabPer(3, 1) = s Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                        y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                        ik = ik + 1
                        graph.DrawString("Ag " & Mid(ng, 2 * tabPer(3, 2) + 1, 2) & ":" & Mid(ng, 2 * tabPer(3, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 54, y0 + 31)
                    ElseIf tabPer(4, 1) = s Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                        y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                        graph.DrawString("Ag " & Mid(ng, 2 * tabPer(4, 2) + 1, 2) & ":" & Mid(ng, 2 * tabPer(4, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 54, y0 + 31)
                        ik = ik + 1
                    End If
                    ' tabWZK(s, 1..4) are the rise hour, rise minute, set hour and set minute. An
                    ' hour of 100 or more means that event does not occur on that day.
                    If tabWZK(s, 1) < 100 Then
                        ' When the rise comes before the set, 68 × True moves the rise text 68 px
                        ' left. That places it at cell + 9, with the set at cell + 77, so the
                        ' earlier event is always printed on the left.
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 32 + 68 * (tabWZK(s, 1) < tabWZK(s, 3))
                        y0 = 90 * Int((dt + s - 2) / 7) + 26
                        ' y0 was just set to base + 26, so the "> base + 20" test is always true
                        ' here. The 40 px left shift therefore depends only on wpisDnia(s) > 6.
                        graph.DrawString("W Ks. " & Mid(ng, 2 * tabWZK(s, 1) + 1, 2) & ":" & Mid(ng, 2 * tabWZK(s, 2) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0 + 45 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40), y0 + 31)
                    End If
                    If tabWZK(s, 3) < 100 Then
                        ' This mirrors the rise placement: the set text goes left only when the
                        ' set comes before the rise.
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 32 + 68 * (tabWZK(s, 1) > tabWZK(s, 3))
                        y0 = 90 * Int((dt + s - 2) / 7) + 26
                        graph.DrawString("Z Ks. " & Mid(ng, 2 * tabWZK(s, 3) + 1, 2) & ":" & Mid(ng, 2 * tabWZK(s, 4) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0 + 45 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40), y0 + 31)
                    End If
                    ' Times become minutes since midnight, scaled to the 138 px bar. For 06:00
                    ' that is 360 minutes, and 138 × 360 / 1440 = 34.5, which an Integer stores as
                    ' 34 by round-half-to-even. A day with no set counts the set as 0, so the
                    ' bar runs from the rise to the end of the day.
                    st = 60 * tabWZK(s, 1) + tabWZK(s, 2)
                    mn = 60 * tabWZK(s, 3) + tabWZK(s, 4)
                    If tabWZK(s, 3) >= 100 Then mn = 0
                    st = 138 * st / 1440
                    mn = 138 * mn / 1440
                    x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 5
                    y0 = 90 * Int((dt + s - 2) / 7) + 85
                    If st < mn Then
                        ' Rise before set: one bar from the rise position to the set position.
                        p = New Rectangle(x0 + st, y0, mn - st, 3)
                        graph.FillRectangle(Brushes.Blue, p)
                    Else
                        ' Here the set comes before the rise. The bar is split into a piece from
                        ' the start of the day to the set and a piece from the rise to the end.
                        ' For example, rise 20:00 gives st = 115 and set 08:00 gives mn = 46,
                        ' which fills 0–46 and 115–138.
                        p = New Rectangle(x0, y0, mn, 3)
                        graph.FillRectangle(Brushes.Blue, p)
                        p = New Rectangle(x0 + st, y0, 138 - st, 3)
                        graph.FillRectangle(Brushes.Blue, p)
                    End If

                    ' tabDek row 1 is drawn with glyph "b" and row 2 with glyph "c". The legend
                    ' labels these minimum and maximum declination. Columns 2 and 3 hold the hour
                    ' and minute.
                    If tabDek(1, 1) = s Then
                        If ik < 2 Then
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                            ' If a node also falls on this day, 27 × ik × True moves the mark left
                            ' by 27 px per used line. This leaves room for the node text, which is
                            ' drawn at x + 72 when ik ≥ 2.
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54 + 27 * ik * (tabWez(1, 1) = s Or tabWez(2, 1) = s Or tabWez(3, 1) = s Or tabWez(4, 1) = s)
                            graph.DrawString("b", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                            graph.DrawString(Mid(ng, 2 * tabDek(1, 2) + 1, 2) & ":" & Mid(ng, 2 * tabDek(1, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 12, y0 + 31)
                        Else
                            y0 = 90 * Int((dt + s - 2) / 7) + 39
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54 + 27 * (tabWez(1, 1) = s Or tabWez(2, 1) = s Or tabWez(3, 1) = s Or tabWez(4, 1) = s)
                            graph.DrawString("b", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                            graph.DrawString(Mid(ng, 2 * tabDek(1, 2) + 1, 2) & ":" & Mid(ng, 2 * tabDek(1, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 12, y0 + 31)
                        End If
                        ik = ik + 1
                    ElseIf tabDek(2, 1) = s Then
                        ' The maximum-declination branch chooses its line from tabPerD(s), not
                        ' from ik, but it still uses ik for the x shift and the line position.
                        If tabPerD(s) < 2 Then
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54 + 27 * ik * (tabWez(1, 1) = s Or tabWez(2, 1) = s Or tabWez(3, 1) = s Or tabWez(4, 1) = s)
                            graph.DrawString("c", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                            graph.DrawString(Mid(ng, 2 * tabDek(2, 2) + 1, 2) & ":" & Mid(ng, 2 * tabDek(2, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 12, y0 + 31)
                        Else
                            y0 = 90 * Int((dt + s - 2) / 7) + 39
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54 + 27 * (tabWez(1, 1) = s Or tabWez(2, 1) = s Or tabWez(3, 1) = s Or tabWez(4, 1) = s)
                            graph.DrawString("c", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                            graph.DrawString(Mid(ng, 2 * tabDek(2, 2) + 1, 2) & ":" & Mid(ng, 2 * tabDek(2, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 12, y0 + 31)
                        End If
                        ik = ik + 1
                    End If
                    ' tabWez rows 1–2 use glyph "/" and rows 3–4 use glyph "3". The legend labels
                    ' these the ascending and descending node. The ElseIf chain draws at most one
                    ' per day.
                    If tabWez(1, 1) = s Then
                        If ik < 2 Then
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54
                        Else
                            y0 = 90 * Int((dt + s - 2) / 7) + 39 + 26 * (ik = 2)
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 72
                        End If
                        graph.DrawString("/", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                        graph.DrawString(Mid(ng, 2 * tabWez(1, 2) + 1, 2) & ":" & Mid(ng, 2 * tabWez(1, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 15, y0 + 31)

                    ElseIf tabWez(2, 1) = s Then
                        If ik < 2 Then
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54
                        Else
                            y0 = 90 * Int((dt + s - 2) / 7) + 39 + 26 * (ik = 2)
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 72
                        End If
                        graph.DrawString("/", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                        graph.DrawString(Mid(ng, 2 * tabWez(2, 2) + 1, 2) & ":" & Mid(ng, 2 * tabWez(2, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 15, y0 + 31)

                    ElseIf tabWez(3, 1) = s Then
                        If ik < 2 Then
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54
                        Else
                            y0 = 90 * Int((dt + s - 2) / 7) + 39 + 26 * (ik = 2)
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 72
                        End If
                        graph.DrawString("3", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                        graph.DrawString(Mid(ng, 2 * tabWez(3, 2) + 1, 2) & ":" & Mid(ng, 2 * tabWez(3, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 15, y0 + 31)

                    ElseIf tabWez(4, 1) = s Then
                        If ik < 2 Then
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * ik
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 54
                        Else
                            y0 = 90 * Int((dt + s - 2) / 7) + 39 + 26 * (ik = 2)
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 72
                        End If
                        graph.DrawString("3", New System.Drawing.Font("Astrolog1", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0, y0 + 31)
                        graph.DrawString(Mid(ng, 2 * tabWez(4, 2) + 1, 2) & ":" & Mid(ng, 2 * tabWez(4, 3) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Red, x0 + 15, y0 + 31)

                    End If
                    ' Upper culmination is shown when its hour is below 100. The time text goes
                    ' near the bottom right of the cell, and a red marker is placed on the Moon
                    ' bar.
                    If tabKul(s, 1) < 100 Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 80
                        y0 = 90 * Int((dt + s - 2) / 7) + 72
                        graph.DrawString("Kulm " & Mid(ng, 2 * tabKul(s, 1) + 1, 2) & ":" & Mid(ng, 2 * tabKul(s, 2) + 1, 2), New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0, y0)
                        ' The marker position uses the same 138-px-per-day scale as the bar. For
                        ' example, 12:00 is 720 minutes and gives 69.
                        st = 138 * (60 * tabKul(s, 1) + tabKul(s, 2)) / 1440
                        ' Subtracting 75 from cell + 80 gives cell + 5, the same left edge as the
                        ' Moon bar. The 3 px marker is then centred on st.
                        x0 = x0 - 75
                        y0 = 90 * Int((dt + s - 2) / 7) + 85
                        p = New Rectangle(x0 + st - 1, y0, 3, 3)
                        graph.FillRectangle(Brushes.Red, p)
                    End If
                    ' tabZna(s, 1) is the element code 1–4 that begins on day s, with 0 meaning no
                    ' change. Columns 2 and 3 are the hour and minute, and column 4 is the 1-based
                    ' index into zzod4.
                    If tabZna(s, 1) > 0 Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 7
                        y0 = 90 * Int((dt + s - 2) / 7) + 72
                        graph.DrawString("Bw" & Mid(zzod4, tabZna(s, 4), 1), New System.Drawing.Font("Astrolog4", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0, y0)
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 38
                        graph.DrawString(Mid(ng, 2 * tabZna(s, 2) + 1, 2) & ":" & Mid(ng, 2 * tabZna(s, 3) + 1, 2), New System.Drawing.Font("Astrolog4", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0, y0)
                        ' The element glyph is placed at the change time on the bar scale, 8 px to
                        ' the left of it.
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 5 + 138 * ((60 * tabZna(s, 2) + tabZna(s, 3)) / 1440) - 8
                        y0 = 90 * Int((dt + s - 2) / 7) + 89
                        ' Each case pairs the colour of element k with the colour of element k −
                        ' 1, and element 1 wraps to element 4. For example, code 2 gives Gold for
                        ' the new element and OrangeRed, element 1's colour, for the old one.
                        If tabZna(s, 1) = 1 Then
                            duzeN = System.Drawing.Brushes.OrangeRed
                            duzeS = System.Drawing.Brushes.DeepSkyBlue
                        ElseIf tabZna(s, 1) = 2 Then
                            duzeN = System.Drawing.Brushes.Gold
                            duzeS = System.Drawing.Brushes.OrangeRed
                        ElseIf tabZna(s, 1) = 3 Then
                            duzeN = System.Drawing.Brushes.Lime
                            duzeS = System.Drawing.Brushes.Gold
                        ElseIf tabZna(s, 1) = 4 Then
                            duzeN = System.Drawing.Brushes.DeepSkyBlue
                            duzeS = System.Drawing.Brushes.Lime
                        End If
                        graph.DrawString(Mid(znaczek, tabZna(s, 1), 1), New System.Drawing.Font("Astrolog1", 12, FontStyle.Regular), duzeN, x0, y0)
                        st = 60 * tabZna(s, 2) + tabZna(s, 3)
                        st = 138 * st / 1440
                        ' The new element's bar starts 18 px right of the glyph and ends at cell +
                        ' 143, the right end of the bar. For a change at 12:00 (st = 69), the old
                        ' colour fills cell + 5 to cell + 70, the glyph sits at cell + 66, and the
                        ' new colour runs from cell + 84 to cell + 143.
                        p = New Rectangle(x0 + 18, y0, 128 - st, 13)
                        graph.FillRectangle(duzeN, p)

                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 5
                        p = New Rectangle(x0, y0, st - 4, 13)
                        graph.FillRectangle(duzeS, p)


                    Else
                        ' With no change on day s, the full-width bar takes its colour and spaced
                        ' label from row s − 1 of tabZna. If that code is not 1–4, duzeN keeps its
                        ' last brush and no label is drawn.
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 5
                        y0 = 90 * Int((dt + s - 2) / 7) + 89

                        If tabZna(s - 1, 1) = 1 Then
                            duzeN = System.Drawing.Brushes.OrangeRed
                        ElseIf tabZna(s - 1, 1) = 2 Then
                            duzeN = System.Drawing.Brushes.Gold
                        ElseIf tabZna(s - 1, 1) = 3 Then
                            duzeN = System.Drawing.Brushes.Lime
                        ElseIf tabZna(s - 1, 1) = 4 Then
                            duzeN = System.Drawing.Brushes.DeepSkyBlue
                        End If
                        p = New Rectangle(x0, y0, 138, 13)
                        graph.FillRectangle(duzeN, p)
                        If tabZna(s - 1, 1) = 1 Then
                            graph.DrawString("o w o c", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 50, y0 - 1)
                        ElseIf tabZna(s - 1, 1) = 2 Then
                            graph.DrawString("k o r z e ń", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 45, y0 - 1)
                        ElseIf tabZna(s - 1, 1) = 3 Then
                            graph.DrawString("k w i a t", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 50, y0 - 1)
                        ElseIf tabZna(s - 1, 1) = 4 Then
                            graph.DrawString("l i ś ć", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Black, x0 + 50, y0 - 1)
                        End If
                    End If


                    ' The green strip sits at base + 103, directly under the element bar (base +
                    ' 89, 13 px tall). It is drawn for planting days and for the two
                    ' declination-extreme days.
                    If tabSadD(s) Or tabDek(1, 1) = s Or tabDek(2, 1) = s Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7)) + 5
                        y0 = 90 * Int((dt + s - 2) / 7) + 103
                        mazak = New System.Drawing.SolidBrush(System.Drawing.Color.Green)
                        ' A planting day fills the whole width. A minimum-declination day fills
                        ' from the start of the day up to the event time. A maximum-declination
                        ' day fills from the event time to the end of the day.
                        If tabSadD(s) Then
                            p = New Rectangle(x0, y0, 138, 13)
                        ElseIf tabDek(1, 1) = s Then
                            st = 60 * tabDek(1, 2) + tabDek(1, 3)
                            st = 138 * st / 1440
                            p = New Rectangle(x0, y0, st, 13)
                        ElseIf tabDek(2, 1) = s Then
                            st = 60 * tabDek(2, 2) + tabDek(2, 3)
                            st = 138 * st / 1440
                            p = New Rectangle(x0 + st, y0, 138 - st, 13)
                        End If

                        graph.FillRectangle(mazak, p)
                        If tabSadD(s) Then graph.DrawString("c z a s   s a d z e n i a", New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.White, x0 + 10, y0 - 1)
                    End If


                Else
                    ' In the other modes, each tabkal entry j lists a planet index (row 0), a day
                    ' (row 1), an hour and minute (rows 2–3) and a sign (row 4).
                    For j As Short = 1 To lping
                        If tabkal(1, j) = s Then
                            x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                            ' wpis(s, planet) is the 1-based line reserved for that planet on day
                            ' s, so the entry goes on line wpis − 1.
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * (wpis(s, tabkal(0, j)) - 1)
                            ' "kalendarz" prints the sign as a glyph from zzod4.
                            ' "kalendarzTranzyt" prints the raw row-4 number instead.
                            If horoskop = "kalendarz" Then
                                ' The "> base + 20" test is true from line index 2 on. On days
                                ' with more than six entries, those lines move 40 px left.
                                graph.DrawString(Mid(pla4, tabkal(0, j), 1) & "w" & Mid(zzod4, tabkal(4, j), 1), New System.Drawing.Font("Astrolog4", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0 + 45 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40), y0 + 31)
                            ElseIf horoskop = "kalendarzTranzyt" Then
                                graph.DrawString(Mid(pla4, tabkal(0, j), 1) & "w" & tabkal(4, j).ToString, New System.Drawing.Font("Astrolog4", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0 + 45 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40), y0 + 31)
                            End If

                            wyraz = Mid(ng, 2 * tabkal(2, j) + 1, 2) & ":" & Mid(ng, 2 * tabkal(3, j) + 1, 2)
                            graph.DrawString(" " & wyraz, New System.Drawing.Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Blue, x0 + 77 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40), y0 + 30)
                            ' wpis(s, 0) ends up holding the highest line number used by a planet
                            ' on day s, so the aspects below start on the next line.
                            If wpis(s, tabkal(0, j)) > wpis(s, 0) Then wpis(s, 0) = wpis(s, tabkal(0, j))
                        End If
                    Next
                    If tabIle(s) > 0 Then
                        x0 = 138 * (dt + s - 2 - 7 * Int((dt + s - 2) / 7))
                        For j As Short = 1 To tabIle(s)
                            ' For j = 1, zet equals wpis(s, 0), which is the line just after the
                            ' last planet entry, since planets use line wpis − 1.
                            zet = wpis(s, 0) + (j) - 1
                            y0 = 90 * Int((dt + s - 2) / 7) + 13 * zet
                            ' The pale yellow, green and red entries of tabKol map to DarkOrange,
                            ' Green and Red. Any other colour keeps the previous brush.
                            If tabKol(s, j) = Color.FromArgb(255, 255, 128) Then
                                duzeN = System.Drawing.Brushes.DarkOrange
                            ElseIf tabKol(s, j) = Color.FromArgb(128, 255, 128) Then
                                duzeN = System.Drawing.Brushes.Green
                            ElseIf tabKol(s, j) = Color.FromArgb(255, 128, 128) Then
                                duzeN = System.Drawing.Brushes.Red
                            End If
                            graph.DrawString(tabAsp(s, j), New System.Drawing.Font("Astrolog4", 8, FontStyle.Regular), duzeN, x0 - 12 * (Mid(tabAsp(s, j), 1, 1) = Chr(34)) + 3 * ((Mid(tabAsp(s, j), 1, 1) = Chr(34)) And (Strings.Right(tabAsp(s, j), 1) = Chr(34))) + 3 * (Strings.Right(tabAsp(s, j), 1) = Chr(34)) + 32 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40) - 70 * (y0 > 90 * Int((dt + s - 2) / 7) + 70), y0 + 31 + 52 * (y0 > 90 * Int((dt + s - 2) / 7) + 70))
                            ' The time uses the same overflow shifts as its glyph, so both stay on
                            ' the same row.
                            graph.DrawString(" " & tabCzas(s, j), New System.Drawing.Font("Arial", 8, FontStyle.Regular), duzeN, x0 + 77 + (((wpisDnia(s) > 6) And (y0 > 90 * Int((dt + s - 2) / 7) + 20)) * 40) - 70 * (y0 > 90 * Int((dt + s - 2) / 7) + 70), y0 + 30 + 52 * (y0 > 90 * Int((dt + s - 2) / 7) + 70))
                        Next
                    End If
                End If
            Next
            ' The Bio footer prints the ayanamsa and the zodiac type, then a legend for the
            ' symbols and colours used in the cells.
            If horoskop = "kalendarzBio" Then
                x0 = 557 : y0 = 480
                ' The absolute value of aya is split into whole degrees, minutes and rounded
                ' seconds, so any sign is dropped.
                st = Int(Abs(aya))
                dl = 60 * (Abs(aya) - st)
                mn = Int(60 * (dl - Int(dl)) + 0.5)
                dl = Int(dl)
                ' Rounding can reach 60, so the carry is pushed upward. For example, aya = 23.9999
                ' gives 23°, dl = 59.994 and seconds Int(60.14) = 60. The carries then turn this
                ' into 24° 00' 00".
                If mn = 60 Then
                    mn = 0
                    dl = dl + 1
                End If
                If dl = 60 Then
                    dl = 0
                    st = st + 1
                End If

                ' A dark blue box is filled first so that the legend text has a plain background.
                p = New Rectangle(557, 477, 411, 90)
                graph.FillRectangle(Brushes.DarkBlue, p)

                ' Only "konstelacyjny" and "stały" show the ayanamsa. Any other value of zodtyp
                ' prints the equinox-based description alone.
                If zodtyp = "konstelacyjny" Then
                    graph.DrawString("Ayanamsa " & Mid(ng, 2 * st + 1, 2) & "° " & Mid(ng, 2 * dl + 1, 2) & "' " & Mid(ng, 2 * mn + 1, 2) & Chr(34), New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0, y0)
                    graph.DrawString("Zodiak konstelacyjny, wg granicy gwiazdozbiorów", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0 + 130, y0)
                ElseIf zodtyp = "stały" Then
                    graph.DrawString("Ayanamsa " & Mid(ng, 2 * st + 1, 2) & "° " & Mid(ng, 2 * dl + 1, 2) & "' " & Mid(ng, 2 * mn + 1, 2) & Chr(34), New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0, y0)
                    graph.DrawString("Zodiak stały, gwiazdozbiory po 30°", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0 + 140, y0)
                Else
                    graph.DrawString("Zodiak zmienny, od punktu równonocy wiosennej, gwiazdozbiory po 30°", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0, y0)
                End If

                graph.DrawString("Legenda: ", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0, y0 + 13)

                ' This sample imitates a cell's Moon bar with its culmination marker: a 40 px
                ' strip with a 3 px red dot near its middle.
                p = New Rectangle(x0 + 65, y0 + 20, 40, 3)
                graph.FillRectangle(Brushes.SkyBlue, p)
                p = New Rectangle(x0 + 84, y0 + 20, 3, 3)
                graph.FillRectangle(Brushes.Red, p)
                graph.DrawString("Księżyc nad horyzontem", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.SkyBlue, x0 + 115, y0 + 13)
                graph.DrawString("Kulm - kulmunacja górna", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.White, x0 + 262, y0 + 13)

                ' The four element glyphs and colours match the order in znaczek and the colour
                ' pairs used for the element bars.
                graph.DrawString("^", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 30)
                graph.DrawString(" - owoc", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0 + 10, y0 + 30)
                graph.DrawString("_", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.Gold, x0, y0 + 43)
                graph.DrawString(" - korzeń", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Gold, x0 + 10, y0 + 43)
                graph.DrawString("\", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.Lime, x0, y0 + 56)
                graph.DrawString(" - kwiat", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Lime, x0 + 10, y0 + 56)
                graph.DrawString("]", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.DeepSkyBlue, x0, y0 + 69)
                graph.DrawString(" - liść", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.DeepSkyBlue, x0 + 10, y0 + 69)
                ' The next two legend columns start 90 px and then a further 150 px to the right.
                x0 = x0 + 90

                graph.DrawString("Pg - Perygeum", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 30)
                graph.DrawString("Ag - Apogeum", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 43)
                graph.DrawString("/", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 56)
                graph.DrawString(" - Węzeł wstępujący", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0 + 10, y0 + 56)
                graph.DrawString("3", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 69)
                graph.DrawString(" - Węzeł zstępujący", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0 + 10, y0 + 69)

                x0 = x0 + 150
                graph.DrawString("c", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 30)
                graph.DrawString(" - Maksymalna deklinacja", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0 + 10, y0 + 30)
                graph.DrawString("b", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0, y0 + 43)
                graph.DrawString(" - Mimimalna deklinacja", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.OrangeRed, x0 + 10, y0 + 43)
                graph.DrawString("`", New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular), System.Drawing.Brushes.Lime, x0, y0 + 56)
                graph.DrawString(" - Czas sadzenia:", New System.Drawing.Font("Arial", 9, FontStyle.Regular), System.Drawing.Brushes.Lime, x0 + 10, y0 + 56)
                ' A green sample of the planting strip is drawn under the "Czas sadzenia" label.
                p = New Rectangle(x0 + 5, y0 + 72, 100, 10)
                graph.FillRectangle(Brushes.Green, p)
            End If
        End If
    End Sub
End Class
