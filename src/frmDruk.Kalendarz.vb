' Draws one printed month sheet of the calendar onto a Graphics surface: a header with labels
' taken from frmKalendarz, a weekday bar, a grid of five or six rows of day cells, per-day entry
' text and, for the "kalendarzBio" sheet, time bars and a legend box. Day numbers come from
' panTabela. For each day d the entries come from the parallel arrays TABKDRUK (text, with the
' entry count in column 0), TABKDATA (time text) and TABKRODZ (entry kind), and the kind picks
' icon, font, colour and position. The Bio sheet also reads tabKul, tabSadD, tabDek and tabZna for
' the bars along each cell's bottom. The shared origin fields x0 and y0 are moved for the legend
' box and set again before the footer and outer frame are placed from them.
Imports System.Math

Partial Public Class frmDruk
    Inherits Form

    '------------------------------------------------------------------------
    '   rysowanie arkusza kalendarza miesięcznego
    '------------------------------------------------------------------------
    Private Sub kalendarz(ByVal graph As Graphics)
        ' warnog1 is cleared for each day and set once a kind 9 and kind 10 pair has been drawn,
        ' so later kind 9 or 10 entries of that day are skipped; barwa1 is the brush for the part
        ' of a cell before a zodiac change.
        Dim warnog1 As Boolean = False, i, h As Int16, k As Int32, barwa1 As Brush
        ' g1:h1 and g2:h2 hold the hour and minute of the blue bar's start and end. They change
        ' only when a kind 9 or 10 entry is read and otherwise keep their values from earlier
        ' days.
        Dim g1, h1, g2, h2 As Int16
        ' b and e are pixel offsets inside one column, computed from a time of day as y1 * minutes
        ' / 1440.
        Dim b, e As Int32
        ' Used only to split the ayanamsa angle into minutes and rounded seconds for the legend
        ' box.
        Dim sek As Int32, minuty As Double

        ' Reassigned only for zodiac codes 1 to 4; for any other code the last assigned brush
        ' stays in use.
        barwa1 = Brushes.White
        '-----------------------------------------------------------------
        '   elementy wspólne dla kalendarza Bio i biegnącego miesiąca 
        '   * poprawka
        '-----------------------------------------------------------------
        x0 = 40
        ' VB turns True into -1 in arithmetic, so y0 is 80 when the Bio sheet or ved is on and 70
        ' otherwise.
        y0 = 70 - 10 * (horoskop = "kalendarzBio" Or ved)
        ' Height of the weekday bar here; the same field is reused below as the height of a day
        ' cell.
        ramka = 20
        ' y1 is the column width, used for every cell, bar and time-to-pixel conversion.
        y1 = 155
        x(0) = x0
        ' Column left edges are x(r) = 40 + 155*r: 40, 195, 350, 505, 660, 815, 970. The seventh
        ' column ends at 1125, the edge the date label is right-aligned to.
        For r As Int16 = 1 To 6
            x(r) = x(r - 1) + y1
        Next
        '-----------------------------------------------------------------
        '   poprawka
        '-----------------------------------------------------------------
        szerokosc = graph.MeasureString(frmKalendarz.lblOsoba.Text, fon14).Width
        ' The width of the person label lets the ayanamsa label start 10 pixels after the name on
        ' the second header line at y 54.
        graph.DrawString(frmKalendarz.lblKalendarz.Text, fon14, Brushes.Black, New PointF(80, 34))
        ' The second header line depends on the sheet: Bio shows person and ayanamsa,
        ' kalendarzTranzyt the person plus the ayanamsa only with ved, plain kalendarz the
        ' ayanamsa only with ved.
        If horoskop = "kalendarzBio" Then
            graph.DrawString(frmKalendarz.lblOsoba.Text, fon14, Brushes.Black, New PointF(x0, 54))
            graph.DrawString(frmKalendarz.lblAyanamsa.Text, fon14, Brushes.Black, New PointF(x0 + szerokosc + 10, 54))
        ElseIf horoskop = "kalendarzTranzyt" Then
            graph.DrawString(frmKalendarz.lblOsoba.Text, fon14, Brushes.Black, New PointF(x0, 54))
            If ved Then
                graph.DrawString(frmKalendarz.lblAyanamsa.Text, fon14, Brushes.Black, New PointF(x0 + szerokosc + 10, 54))
            End If
        ElseIf horoskop = "kalendarz" And ved Then
            graph.DrawString(frmKalendarz.lblAyanamsa.Text, fon14, Brushes.Black, New PointF(80, 54))
        End If
        '-----------------------------------------------------------------
        szerokosc = graph.MeasureString(frmKalendarz.lblData.Text, fon14).Width
        ' Right-aligns the date so its end lands at x 1125.
        graph.DrawString(frmKalendarz.lblData.Text, fon14, Brushes.Black, New PointF(1125 - szerokosc, 34))

        drukujLogo(x0, y0 - 12 + 10 * (horoskop = "kalendarzBio" Or ved), graph)
        barwa = Color.White

        ' The weekday bar starts 10 pixels below y0, and day rows start 20 pixels below that, one
        ' bar height.
        y0 = y0 + 10
        ' In colour, Monday to Saturday get navy headers and Sunday red, with white outlines
        ' between them and white text. Mono output draws black outlines and black text.
        If Not wydruk_mono Then
            kolor = Brushes.White
            For i = 0 To 6
                If i < 6 Then
                    graph.FillRectangle(Brushes.Navy, New Rectangle(x(i), y0, y1, ramka))
                Else
                    graph.FillRectangle(Brushes.Red, New Rectangle(x(i), y0, y1, ramka))
                End If
                graph.DrawRectangle(Pens.White, x(i), y0, y1, ramka)
            Next
        Else
            kolor = Brushes.Black
            For i = 0 To 6
                graph.DrawRectangle(Pens.Black, x(i), y0, y1, ramka)
            Next
        End If
        ' Names run Monday to Sunday over columns 0 to 6, so column h of panTabela is read as that
        ' weekday.
        graph.DrawString("Poniedziałek", fon12, kolor, New Rectangle(x(0), y0, y1, ramka), strings)
        graph.DrawString("Wtorek", fon12, kolor, New Rectangle(x(1), y0, y1, ramka), strings)
        graph.DrawString("Sroda", fon12, kolor, New Rectangle(x(2), y0, y1, ramka), strings)
        graph.DrawString("Czwartek", fon12, kolor, New Rectangle(x(3), y0, y1, ramka), strings)
        graph.DrawString("Piątek", fon12, kolor, New Rectangle(x(4), y0, y1, ramka), strings)
        graph.DrawString("Sobota", fon12, kolor, New Rectangle(x(5), y0, y1, ramka), strings)
        graph.DrawString("Niedziela", fon12, kolor, New Rectangle(x(6), y0, y1, ramka), strings)
        ' Reset for the day cells; kind 17 entries and zodiac strips overwrite kolor again later.
        kolor = Brushes.Black
        '-----------------------------------------------------------------
        '   wypełnienie tabeliD dniami z poniedziałku-niedziela!
        '-----------------------------------------------------------------
        SprawdzDzienTygodnia(1, mp, yp)
        ' dt - 7 * (dt = 0) adds 7 only when dt is 0, so 0 becomes 7 and other values pass through
        ' unchanged.
        dt = dt - 7 * (dt = 0)
        ' m and y are set to the printed month and year before verdat is called.
        m = mp : y = yp
        verdat()

        '-----------------------------------------------------------------
        '       dla kalendarza biegnącego:

        If horoskop = "kalendarzBio" Or (wd = 30 And dt = 7) _
                            Or (wd = 31 And dt > 5) Then ramka = 112 Else ramka = 137
        '-----------------------------------------------------------------
        '   rysowanie i wpisywanie kolejnych dni - panTabela
        '-----------------------------------------------------------------
        For i = 0 To 4 - (ramka = 112)
            ' ramka, now the cell height, is 112 for Bio and for the wd/dt combinations tested
            ' above, giving six rows (6*112 = 672 px); otherwise it is 137 with five rows (5*137 =
            ' 685 px). The outer bound 4 - (ramka = 112) is therefore 5 or 4.
            For h = 0 To 6
                graph.DrawRectangle(Pens.Black, x(h), y0 + 20 + ramka * i, y1, ramka)
                ' First pass: every cell gets its border and the panTabela text, which is blank
                ' for cells outside the month.
                graph.DrawString(panTabela(i, h), fon14, Brushes.Black, New Rectangle(x(h), y0 + 20 + ramka * i, y1, ramka), strings2)
            Next
        Next
        '-----------------------------------------------------------------
        '   wpis danych do kolejnych dni - panTabela z TABKRODX
        '-----------------------------------------------------------------
        For i = 0 To 4 - (ramka = 112)
            For h = 0 To 6
                ' Second pass over the same cells draws each day's entries; blank cells are shaded
                ' instead.
                wyraz = panTabela(i, h)
                ' Trim of a blank text gives an empty string, which VB compares as equal to
                ' Nothing.
                If Trim(wyraz) = Nothing Then
                    graph.FillRectangle(Brushes.LightSteelBlue, _
                                        New Rectangle(x(h), y0 + 20 + ramka * i, y1, ramka))
                Else
                    ' The cell text is the day number d, used as the first index of every per-day
                    ' table below.
                    d = CByte(Trim(wyraz))
                    ' ik counts the text lines used in the cell for the Bio sheet and restarts at
                    ' 0 for each day.
                    ik = 0 : warnog1 = False
                    ' Column 0 of TABKDRUK holds the entry count for day d, so entries run from 1
                    ' to that count. A count of 0 draws nothing, and that includes the Bio bars
                    ' below, which run once per entry.
                    For k = 1 To TABKDRUK(d, 0)
                        ' Entries of kind 0 or less leave wyraz1 and wyraz2 holding the previous
                        ' entry's text.
                        If TABKRODZ(d, k) > 0 Then
                            wyraz1 = TABKDRUK(d, k)
                            wyraz2 = TABKDATA(d, k)
                        End If
                        ' Kinds below 7 go at the top of the cell with a 20x20 bitmap at its
                        ' top-right corner and set ik to 1. Kinds 3 to 6 load Faza0 to Faza3,
                        ' kinds 1 and 2 load ZacmaK and ZacmaS with red text, and kinds 0 and
                        ' below draw nothing.
                        If TABKRODZ(d, k) < 7 Then
                            ik = 1
                            If TABKRODZ(d, k) > 2 Then
                                ' The bitmap file is opened from the Kalendarz folder under the
                                ' start-up path on every draw; the Bitmap constructor throws if
                                ' the file is missing.
                                graph.DrawImage(New Bitmap(Application.StartupPath + "/Kalendarz/" + "Faza" + (TABKRODZ(d, k) - 3).ToString + ".bmp"), _
                                                x(h) + y1 - 22, y0 + 22 + ramka * i, 20, 20)
                                graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Black, _
                                                New Rectangle(x(h) - 26, y0 + 24 + ramka * i, y1, ramka), strings3)
                            ElseIf TABKRODZ(d, k) = 1 Then
                                graph.DrawImage(New Bitmap(Application.StartupPath + "/Kalendarz/ZacmaK.bmp"), _
                                         x(h) + y1 - 22, y0 + 22 + ramka * i, 20, 20)
                                graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Red, _
                                                New Rectangle(x(h) - 26, y0 + 24 + ramka * i, y1, ramka), strings3)
                            ElseIf TABKRODZ(d, k) = 2 Then
                                graph.DrawImage(New Bitmap(Application.StartupPath + "/Kalendarz/ZacmaS.bmp"), _
                                          x(h) + y1 - 22, y0 + 22 + ramka * i, 20, 20)
                                graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Red, _
                                                New Rectangle(x(h) - 26, y0 + 24 + ramka * i, y1, ramka), strings3)
                            End If
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, k) = 9 And TABKRODZ(d, k + 1) = 10 And Not warnog1 Then
                            ' A kind 9 entry directly followed by a kind 10 is drawn as a pair on
                            ' one line. The one whose first two characters form the smaller number
                            ' goes left at x+2 and the other to the right. For example, times
                            ' starting 05 and 18 keep the kind 9 text on the left.
                            If CInt(Microsoft.VisualBasic.Left(TABKDATA(d, k), 2)) < CInt(Microsoft.VisualBasic.Left(TABKDATA(d, k + 1), 2)) Then
                                graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Navy, _
                                                New Rectangle(x(h) + 2, y0 + 40 + ramka * i, y1, ramka), strings2)
                                graph.DrawString(TABKDRUK(d, k + 1) + TABKDATA(d, k + 1), fon10, Brushes.Navy, _
                                                    New Rectangle(x(h) + 80, y0 + 41 + ramka * i, y1, ramka), strings2)
                            Else
                                graph.DrawString(TABKDRUK(d, k + 1) + TABKDATA(d, k + 1), fon10, Brushes.Navy, _
                                                New Rectangle(x(h) + 2, y0 + 41 + ramka * i, y1, ramka), strings2)
                                graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Navy, _
                                                    New Rectangle(x(h) + 75, y0 + 40 + ramka * i, y1, ramka), strings2)
                            End If
                            ' The first two and last two characters of each time are read as hours
                            ' and minutes for the blue bar: a text starting 06 and ending 30 gives
                            ' g1 = 6, h1 = 30.
                            g1 = CShort(Microsoft.VisualBasic.Left(TABKDATA(d, k), 2))
                            h1 = CShort(Microsoft.VisualBasic.Right(TABKDATA(d, k), 2))
                            g2 = CShort(Microsoft.VisualBasic.Left(TABKDATA(d, k + 1), 2))
                            h2 = CShort(Microsoft.VisualBasic.Right(TABKDATA(d, k + 1), 2))
                            ' Later kind 9 and 10 entries of this day are skipped, so the bar
                            ' keeps this pair's times.
                            warnog1 = True
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, k) = 9 And Not warnog1 Then
                            ' A lone kind 9 is drawn left. Setting g2 = h2 = 0 makes e = 0, so the
                            ' bar runs from b to the right edge of the cell.
                            graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Navy, _
                                                     New Rectangle(x(h) + 2, y0 + 40 + ramka * i, y1, ramka), strings2)
                            g1 = CShort(Microsoft.VisualBasic.Left(TABKDATA(d, k), 2))
                            h1 = CShort(Microsoft.VisualBasic.Right(TABKDATA(d, k), 2))
                            g2 = 0 : h2 = 0
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, k) = 10 And Not warnog1 Then
                            ' A lone kind 10 is drawn on the right. Setting g1 = h1 = 0 makes b =
                            ' 0, so the bar runs from the cell start to e.
                            graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Navy, _
                                                New Rectangle(x(h) + 80, y0 + 40 + ramka * i, y1, ramka), strings2)
                            g1 = 0 : h1 = 0
                            g2 = CShort(Microsoft.VisualBasic.Left(TABKDATA(d, k), 2))
                            h2 = CShort(Microsoft.VisualBasic.Right(TABKDATA(d, k), 2))
                        ElseIf horoskop = "kalendarzBio" And (TABKRODZ(d, k) = 7 Or TABKRODZ(d, k) = 8) Then
                            ' ik + 1 - (ik = 1) adds 2 when ik is 1 and 1 otherwise. After a top
                            ' entry (ik 1) the next line becomes ik 3, offset 16*2 = 32 px,
                            ' leaving a blank line under the top text. Without a top entry the
                            ' first line is ik 1 at offset 0.
                            ik = ik + 1 - (ik = 1)
                            graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Red, _
                                                New Rectangle(x(h), y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                        ElseIf horoskop = "kalendarzBio" And (TABKRODZ(d, k) = 11 Or TABKRODZ(d, k) = 12) Then
                            ik = ik + 1 - (ik = 1)
                            ' Kinds 11 to 14 draw wyraz1 in fon70, shifted 15 px left, with the
                            ' time text wyraz2 after it in fon10, all in red.
                            graph.DrawString(wyraz1, fon70, Brushes.Red, _
                                                New Rectangle(x(h) - 15, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                            graph.DrawString(wyraz2, fon10, Brushes.Red, _
                                                New Rectangle(x(h) + 10, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                        ElseIf horoskop = "kalendarzBio" And (TABKRODZ(d, k) = 13 Or TABKRODZ(d, k) = 14) Then
                            ik = ik + 1 - (ik = 1)
                            graph.DrawString(wyraz1, fon70, Brushes.Red, _
                                                New Rectangle(x(h) - 15, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                            graph.DrawString(wyraz2, fon10, Brushes.Red, _
                                                New Rectangle(x(h) + 10, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, k) = 15 Then
                            ik = ik + 1 - (ik = 1)
                            ' Kind 15 is drawn as one navy line at the next ik position.
                            graph.DrawString(wyraz1 + wyraz2, fon10, Brushes.Navy, _
                                                 New Rectangle(x(h), y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                        ElseIf TABKRODZ(d, k) = 16 Then

                            If horoskop = "kalendarzBio" Then
                                ik = ik + 1 - (ik = 1)
                                ' 9 + 2 * (ramka = 112) is 7 on six-row sheets with shorter cells
                                ' and 9 otherwise. Days with fewer entries than that use one
                                ' column; beyond that, lines are split between a left and a right
                                ' column.
                                If CInt(TABKDRUK(d, 0)) < 9 + 2 * (ramka = 112) Then
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) - 20, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 25, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings4)
                                ElseIf ik < 9 + 2 * (ramka = 112) Then
                                    ' Left column, at x+2 for the text and x+42 for the time,
                                    ' while the line number is below the limit.
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) + 2, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings2)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 42, y0 + 24 + 16 * (ik - 1) + ramka * i, y1, ramka), strings2)
                                Else
                                    'jeżeli kalendarz bio
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) + 78, y0 + 24 + 16 * (ik - 7 - 2 * (ramka = 112)) + ramka * i, y1, ramka), strings2)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 118, y0 + 24 + 16 * (ik - 7 - 2 * (ramka = 112)) + ramka * i, y1, ramka), strings2)

                                End If
                            Else
                                ' On other sheets the entry index k sets the line, not ik, so the
                                ' lines follow entry order, including entries that drew nothing.
                                If CShort(TABKDRUK(d, 0)) < 9 + 2 * (ramka = 112) Then
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) - 20, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 25, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                                ElseIf k < 3 Then
                                    ' In two-column mode, entries 1 and 2 keep a single-column
                                    ' style layout shifted 5 px from the one-column case.
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) - 15, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 20, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                                ElseIf k < 9 + 2 * (ramka = 112) Then
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) + 2, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings2)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 42, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings2)
                                Else
                                    graph.DrawString(wyraz1, fon40, Brushes.Blue, _
                                                    New Rectangle(x(h) + 78, y0 + 24 + 16 * (k - 7 - 2 * (ramka = 112)) + ramka * i, y1, ramka), strings2)
                                    graph.DrawString(wyraz2, fon10, Brushes.Blue, _
                                                    New Rectangle(x(h) + 118, y0 + 24 + 16 * (k - 7 - 2 * (ramka = 112)) + ramka * i, y1, ramka), strings2)

                                End If
                            End If
                        ElseIf horoskop <> "kalendarzBio" And TABKRODZ(d, k) = 17 Then
                            ' For kind 17, the second character of wyraz1 (the third if the first
                            ' is a double quote) picks the brush: "[" orange, ".", "]" and "'"
                            ' green, ";", "/" and "," red. Any other character leaves kolor as
                            ' last set.
                            If Microsoft.VisualBasic.Left(wyraz1, 1) = Chr(34) Then wyraz3 = Mid(wyraz1, 3, 1) Else wyraz3 = Mid(wyraz1, 2, 1)
                            If wyraz3 = "[" Then kolor = Brushes.DarkOrange _
                            Else If (wyraz3 = "." Or wyraz3 = "]" Or wyraz3 = "'") Then kolor = Brushes.Green _
                            Else If (wyraz3 = ";" Or wyraz3 = "/" Or wyraz3 = ",") Then kolor = Brushes.Red
                            ' Placement follows the same limits and columns as kind 16 on non-Bio
                            ' sheets, indexed by k.
                            If CShort(TABKDRUK(d, 0)) < 9 + 2 * (ramka = 112) Then
                                graph.DrawString(wyraz1, fon40, kolor, _
                                                 New Rectangle(x(h) - 20, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                                graph.DrawString(wyraz2, fon10, kolor, _
                                                  New Rectangle(x(h) + 25, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                            ElseIf k < 3 Then
                                graph.DrawString(wyraz1, fon40, kolor, _
                                                 New Rectangle(x(h) - 15, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                                graph.DrawString(wyraz2, fon10, kolor, _
                                                  New Rectangle(x(h) + 20, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings4)
                            ElseIf k < 9 + 2 * (ramka = 112) Then
                                graph.DrawString(wyraz1, fon40, kolor, _
                                                   New Rectangle(x(h) + 2, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings2)
                                graph.DrawString(wyraz2, fon10, kolor, _
                                                   New Rectangle(x(h) + 42, y0 + 24 + 16 * (k - 1) + ramka * i, y1, ramka), strings2)
                            Else
                                graph.DrawString(wyraz1, fon40, kolor, _
                                                   New Rectangle(x(h) + 78, y0 + 24 + 16 * (k - 7 - 2 * (ramka = 112)) + ramka * i, y1, ramka), strings2)
                                graph.DrawString(wyraz2, fon10, kolor, _
                                                   New Rectangle(x(h) + 118, y0 + 24 + 16 * (k - 7 - 2 * (ramka = 112)) + ramka * i, y1, ramka), strings2)
                            End If

                        End If

                        ' Bio cells get three strips along the bottom: the 3 px blue bar 28 px
                        ' above the cell bottom, the green strip from 22 to 12 px above it, and
                        ' the zodiac strip in the last 10 px.
                        If horoskop = "kalendarzBio" Then
                            '-----------------------------------------------------------------
                            '   poprawka - uzależnienie od ramki kalendarza
                            '-----------------------------------------------------------------
                            b = y1 * (60 * g1 + h1) / (60 * 24)
                            ' Times map linearly onto the 155 px width: 06:00 gives 155*360/1440 =
                            ' 38.75, stored in the Int32 as 39, and 18:00 gives 116.25, stored as
                            ' 116.
                            e = y1 * (60 * g2 + h2) / (60 * 24)
                            ' The cell spans y0+20+ramka*i to y0+20+ramka*(i+1), so this y is 28
                            ' px above the cell bottom.
                            y2 = y0 + ramka * (i + 1) - 8
                            ' If start is before end, one segment is drawn. Otherwise the span is
                            ' drawn as 0 to e plus b to the right edge, so equal times fill the
                            ' whole width.
                            If b < e Then
                                prostokat = New Rectangle(x(h) + b, y2, e - b, 3)
                                graph.FillRectangle(Brushes.Blue, prostokat)
                            Else
                                prostokat = New Rectangle(x(h), y2, e, 3)
                                graph.FillRectangle(Brushes.Blue, prostokat)
                                prostokat = New Rectangle(x(h) + b, y2, y1 - b, 3)
                                graph.FillRectangle(Brushes.Blue, prostokat)
                            End If
                            ' Values of 100 or more in tabKul(d,1) skip the red dot. Otherwise a
                            ' 3x3 dot is centred on that hour:minute, with 155 standing for the
                            ' column width.
                            If tabKul(d, 1) < 100 Then
                                b = 155 * (60 * tabKul(d, 1) + tabKul(d, 2)) / (60 * 24)
                                prostokat = New Rectangle(x(h) + b - 1, y2, 3, 3)
                                graph.FillRectangle(Brushes.Red, prostokat)
                            End If
                            ' 22 px above the cell bottom, just under the blue bar.
                            y2 = y0 + ramka * (i + 1) - 2
                            ' Green strip priority: the whole-day tabSadD flag first, then a
                            ' tabDek(1,*) day drawn from the cell start up to its hour:minute,
                            ' then a tabDek(2,*) day drawn from its hour:minute to the cell end.
                            If tabSadD(d) Or tabDek(1, 1) = d Or tabDek(2, 1) = d Then
                                mazak = New SolidBrush(Color.Green)
                                If tabSadD(d) Then
                                    prostokat = New Rectangle(x(h), y2, y1, 10)
                                ElseIf tabDek(1, 1) = d Then
                                    ' Minutes since midnight scaled to pixels; 1440 is 60*24.
                                    b = 60 * tabDek(1, 2) + tabDek(1, 3) : b = y1 * b / 1440
                                    prostokat = New Rectangle(x(h), y2, b, 10)
                                ElseIf tabDek(2, 1) = d Then
                                    b = 60 * tabDek(2, 2) + tabDek(2, 3) : b = y1 * b / 1440
                                    prostokat = New Rectangle(x(h) + b, y2, y1 - b, 10)
                                End If
                                graph.FillRectangle(mazak, prostokat)
                                If tabSadD(d) Then
                                    ' Only the whole-day strip carries the caption, the same one
                                    ' shown in the legend.
                                    graph.DrawString("c z a s   s a d z e n i a", New Font("Arial", 8, FontStyle.Regular), Brushes.White, _
                                                 x(h) + CInt(y1 / 2), y2 - 2, strings4)
                                End If
                            End If

                            '-----------------------------------------------------------------
                            '   znak zodiaku - wersja poprawiona
                            '-----------------------------------------------------------------
                            y2 = y2 + 12
                            ' A tabZna(d,1) code of 1 to 4 marks a change at
                            ' tabZna(d,2):tabZna(d,3). The part before b gets the previous code's
                            ' colour, in the cycle 4→1→2→3→4, and the rest gets the code's own
                            ' colour. For example, code 2 at 08:00 gives b = 155*480/1440 ≈ 52,
                            ' OrangeRed from 0 to 52 and Gold from 52 to 155.
                            If tabZna(d, 1) > 0 Then
                                b = y1 * (60 * tabZna(d, 2) + tabZna(d, 3)) / (60 * 24)
                                If tabZna(d, 1) = 1 Then
                                    kolor = Brushes.OrangeRed : barwa1 = Brushes.DeepSkyBlue
                                ElseIf tabZna(d, 1) = 2 Then
                                    kolor = Brushes.Gold : barwa1 = Brushes.OrangeRed
                                ElseIf tabZna(d, 1) = 3 Then
                                    kolor = Brushes.Lime : barwa1 = Brushes.Gold
                                ElseIf tabZna(d, 1) = 4 Then
                                    kolor = Brushes.DeepSkyBlue : barwa1 = Brushes.Lime
                                End If
                                prostokat = New Rectangle(x(h), y2, b, 10)
                                graph.FillRectangle(barwa1, prostokat)
                                prostokat = New Rectangle(x(h) + b, y2, y1 - b, 10)
                                graph.FillRectangle(kolor, prostokat)
                            Else
                                ' With no change on day d, the strip shows the previous day's code
                                ' over the full width and names it. For day 1 this reads row 0 of
                                ' tabZna.
                                If tabZna(d - 1, 1) = 1 Then
                                    kolor = Brushes.OrangeRed
                                ElseIf tabZna(d - 1, 1) = 2 Then
                                    kolor = Brushes.Gold
                                ElseIf tabZna(d - 1, 1) = 3 Then
                                    kolor = Brushes.Lime
                                ElseIf tabZna(d - 1, 1) = 4 Then
                                    kolor = Brushes.DeepSkyBlue
                                End If
                                prostokat = New Rectangle(x(h), y2, y1, 10)
                                graph.FillRectangle(kolor, prostokat)
                                ' The captions match the legend swatches: 1 owoc, 2 korzeń, 3
                                ' kwiat, 4 liść.
                                If tabZna(d - 1, 1) = 1 Then
                                    graph.DrawString("o w o c", _
                                                    New Font("Arial", 9, FontStyle.Regular), Brushes.Black, _
                                                     x(h) + CInt(y1 / 2), y2 - 4, strings4)
                                ElseIf tabZna(d - 1, 1) = 2 Then
                                    graph.DrawString("k o r z e ń", _
                                                     New Font("Arial", 9, FontStyle.Regular), Brushes.Black, _
                                                    x(h) + CInt(y1 / 2), y2 - 3, strings4)
                                ElseIf tabZna(d - 1, 1) = 3 Then
                                    graph.DrawString("k w i a t", _
                                                     New Font("Arial", 9, FontStyle.Regular), Brushes.Black, _
                                                     x(h) + CInt(y1 / 2), y2 - 3, strings4)
                                ElseIf tabZna(d - 1, 1) = 4 Then
                                    graph.DrawString("l i ś ć", _
                                     New Font("Arial", 9, FontStyle.Regular), Brushes.Black, _
                                     x(h) + CInt(y1 / 2), y2 - 3, strings4)
                                End If
                            End If
                            '-----------------------------------------------------------------
                        End If
                    Next
                End If
            Next
        Next

        ' Reset so brushes picked for entries or zodiac strips do not carry into later drawing.
        kolor = Brushes.Black
        '--------------------------------------------------------------
        '   rysowanie mini ephemerydy
        '--------------------------------------------------------------
        If horoskop = "kalendarzBio" Then
            ' The legend box is drawn only on the Bio sheet, which always has six 112 px rows.
            x1 = 0 : sek = 0
            ' x0 becomes 660 and y0 becomes 90 + 580 = 670, the top of the sixth row (90 + 20 +
            ' 5*112). The 465x111 box therefore covers that row's last three cells, 3*155 = 465 px
            ' wide.
            x0 = 620 + x0
            y0 = y0 + 20 + 560
            ' aya is split into whole degrees, minutes and rounded seconds; 24.5 gives 24, 30 and
            ' 0.
            x1 = Int(Abs(aya))
            minuty = 60 * (Abs(aya) - x1)
            sek = Int(60 * (minuty - Int(minuty)) + 0.5)
            minuty = Int(minuty)
            ' Rounding can give 60 seconds, which is carried into minutes, and 60 minutes are
            ' carried into degrees, so each part stays below 60.
            If sek = 60 Then sek = 0 : minuty = minuty + 1
            If minuty = 60 Then minuty = 0 : x1 = x1 + 1
            prostokat = New Rectangle(x0, y0, 465, 111)
            ' The white fill covers anything already drawn in those three cells before the legend
            ' is written.
            graph.FillRectangle(Brushes.White, prostokat)
            graph.DrawRectangle(Pens.Black, x0, y0, 465, 111)

            ' Each of degrees, minutes and seconds n is printed as the two characters of ng
            ' starting at 2n+1, so ng is used as a table of two-character entries indexed from 0.
            y0 = y0 + 10

            '-----------------------------------------------------------------
            If zodtyp = "konstelacyjny" Then
                'czy zodiak konstelacyjny
                graph.DrawString("Ayanamsa " & Mid(ng, 2 * x1 + 1, 2) & "° " & Mid(ng, 2 * minuty + 1, 2) & "' " & Mid(ng, 2 * sek + 1, 2) & Chr(34), _
                                   New Font("Arial", 9, FontStyle.Regular), Brushes.Black, x0 + 15, y0)
                graph.DrawString("Zodiak konstelacyjny, wg granicy gwiazdozbiorów", _
                                  New Font("Arial", 9, FontStyle.Regular), Brushes.Black, x0 + 150, y0)
            ElseIf zodtyp = "stały" Then
                'jeżeli zodiak stały
                graph.DrawString("Ayanamsa " & Mid(ng, 2 * x1 + 1, 2) & "° " & Mid(ng, 2 * minuty + 1, 2) & "' " & Mid(ng, 2 * sek + 1, 2) & Chr(34), _
                                   New Font("Arial", 9, FontStyle.Regular), Brushes.Black, x0 + 15, y0)
                graph.DrawString("Zodiak stały, gwiazdozbiory po 30°", _
                                  New Font("Arial", 9, FontStyle.Regular), Brushes.Black, x0 + 160, y0)
            Else
                ' Any other zodtyp gets this caption and no ayanamsa value.
                graph.DrawString("Zodiak zmienny, od punktu równonocy wiosennej, gwiazdozbiory po 30°", _
                               New Font("Arial", 9, FontStyle.Regular), Brushes.Black, x0 + 15, y0)
            End If
            graph.DrawString("Legenda: ", _
                             New Font("Arial", 9, FontStyle.Regular), Brushes.Black, x0 + 15, y0 + 13)
            ' The sample blue bar and red dot reproduce the cell bars drawn for kinds 9/10 and
            ' tabKul.
            prostokat = New Rectangle(x0 + 75, y0 + 20, 40, 3)
            graph.FillRectangle(Brushes.Blue, prostokat)
            prostokat = New Rectangle(x0 + 94, y0 + 20, 3, 3)
            graph.FillRectangle(Brushes.Red, prostokat)
            graph.DrawString("Księżyc nad horyzontem", _
                             New Font("Arial", 9, FontStyle.Regular), Brushes.Blue, x0 + 125, y0 + 13)
            graph.DrawString("Kulm - kulmunacja górna", _
                             New Font("Arial", 9, FontStyle.Regular), Brushes.Blue, x0 + 284, y0 + 13)
            ' The four swatches use the zodiac strip colours in code order 1 to 4.
            prostokat = New Rectangle(x0 + 15, y0 + 30, 100, 10)
            graph.FillRectangle(Brushes.OrangeRed, prostokat)
            graph.DrawString("o w o c", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 60, y0 + 35, strings)
            prostokat = New Rectangle(x0 + 15, y0 + 43, 100, 10)
            graph.FillRectangle(Brushes.Gold, prostokat)
            graph.DrawString("k o r z e ń", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 60, y0 + 48, strings)
            prostokat = New Rectangle(x0 + 15, y0 + 56, 100, 10)
            graph.FillRectangle(Brushes.Lime, prostokat)
            graph.DrawString("k w i a t", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 60, y0 + 61, strings)
            prostokat = New Rectangle(x0 + 15, y0 + 69, 100, 10)
            graph.FillRectangle(Brushes.DeepSkyBlue, prostokat)
            graph.DrawString("l i ś ć", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 60, y0 + 74, strings)

            ' Second legend column, 142 px to the right; its symbol glyphs are drawn in the
            ' Astrolog1 font next to Arial captions.
            x0 = x0 + 142
            graph.DrawString("Pg - Perygeum", New Font("Arial", 9, FontStyle.Regular), Brushes.Red, x0, y0 + 30)
            graph.DrawString("Ag - Apogeum", New Font("Arial", 9, FontStyle.Regular), Brushes.Red, x0, y0 + 43)
            graph.DrawString("/", New Font("Astrolog1", 9, FontStyle.Regular), Brushes.Red, x0, y0 + 56)
            graph.DrawString(" - Węzeł wstępujący", New Font("Arial", 9, FontStyle.Regular), Brushes.Red, x0 + 10, y0 + 56)
            graph.DrawString("3", New Font("Astrolog1", 9, FontStyle.Regular), Brushes.Red, x0, y0 + 69)
            graph.DrawString(" - Węzeł zstępujący", New Font("Arial", 9, FontStyle.Regular), Brushes.Red, x0 + 10, y0 + 69)

            ' Third legend column, with the green strip swatch matching the tabSadD strip.
            x0 = x0 + 142
            graph.DrawString("c", New Font("Astrolog1", 9, FontStyle.Regular), Brushes.Red, x0, y0 + 30)
            graph.DrawString(" - Maksymalna deklinacja", New Font("Arial", 9, FontStyle.Regular), Brushes.Red, x0 + 10, y0 + 30)
            graph.DrawString("b", New Font("Astrolog1", 9, FontStyle.Regular), Brushes.Red, x0, y0 + 43)
            graph.DrawString(" - Mimimalna deklinacja", New Font("Arial", 9, FontStyle.Regular), Brushes.Red, x0 + 10, y0 + 43)
            prostokat = New Rectangle(x0 + 3, y0 + 60, 150, 10)
            graph.FillRectangle(Brushes.Green, prostokat)
            graph.DrawString("c z a s   s a d z e n i a", New Font("Arial", 8, FontStyle.Regular), Brushes.White, x0 + 75, y0 + 65, strings)
            graph.DrawString("nie przerabiać mleka w Pg", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 10, y0 + 71)

            ' Sets the origin back for the footer: on the Bio sheet 70 - 20*(-1) = 90, the y0 the
            ' grid used, and x0 returns to 40.
            y0 = 70 - 20 * (horoskop = "kalendarzBio" Or ved)
            x0 = 40

        End If
        '-----------------------------------------------------------------

        graph.DrawString(copy, fon7, New SolidBrush(Color.Black), New PointF(x0, y0 + 23 + ramka * (5 - (ramka = 112))))

        ' The copy text above sits 3 px below the grid bottom, e.g. 90 + 23 + 6*112 = 785 on Bio.
        ' The frame encloses the weekday bar and all rows: 7*155 = 1085 wide and 20 + 5*137 = 705
        ' high on a five-row sheet.
        graph.DrawRectangle(Pens.Black, x0, y0, 7 * y1, 20 + (5 - (ramka = 112)) * ramka)

    End Sub
    '---------------------------------------------------------------
End Class
