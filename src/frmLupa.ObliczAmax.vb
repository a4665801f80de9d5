' Draws text and glyphs onto a Graphics surface through the class's positioning and printing
' helpers (lupLocate/lupPrint, hLocate/hPrint) and computes a layout width. The routines share
' class-level state: the row and column, font name and size, fontStyl and barwa. Each routine sets
' that state before printing. obliczAmax writes its results only to a() and o4. Many formulas add
' or multiply comparisons directly; in Visual Basic a True comparison becomes -1 in arithmetic, so
' "+ (x > 0)" subtracts one when the test holds.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System
Imports System.Math
Imports System.Windows.Forms

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fill colour for the erased rectangle in rpLupa when not printing and kolor is nonzero.
    ''' </summary>
    Private kolorekTlaLupki As Color

    Private Sub lupdługSzer(ByVal graph As Graphics)

        wspolrzGeogr()
        ' Builds two degree-minute groups, each followed by its own suffix, separated by two
        ' spaces, as in ad°bd'dg  ae°be'sg.
        lupPrint(ad & "°" & bd & "'" & dg & "  " & ae & "°" & be & "'" & sg, graph)

    End Sub

    'procedura obliczająca maksymalną szerokosć wszystkich ramek lupy (bez lepszego pomysłu)
    Private Sub obliczAmax()
        Dim i, maxV, j As Short
        maxV = 0
        ' Each index i that is not filtered out gets a level a(i). The level is the count of
        ' matching steps against earlier kept indices j whose value lies within olo degrees. maxV
        ' keeps the highest level seen.
        For i = 1 To 20  'wyznaczamy największe występujące wartości A czyli maxV
            ' A skipped index keeps whatever a(i) held before, because a(i) is reset only when the
            ' index is processed.
            If (i = 13 Or i = 14 Or i > 18) And bezdom = "t" Then GoTo 50
            If i = 6 And wysCer = False Then GoTo 50
            If i = 12 And wysEri = False Then GoTo 50
            If i = 16 And wysCzk = False Then GoTo 50
            If i = 17 And wysChi = False Then GoTo 50
            If i = 19 And wysVtx = False Then GoTo 50
            If i = 20 And wysPkt = False Then GoTo 50
            ' Entries 6, 11, 12 and 17 take part only when yy1 is from -1 up to 2499.
            If (i = 6 Or i = 11 Or i = 12 Or i = 17) And (yy1 < -1 Or yy1 >= 2500) Then GoTo 50
            If (Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And (i = 6 Or i > 8 And i < 13 Or i = 16 Or i = 17 Or i = 19) Then GoTo 50 ' bo jest już inna wersja
            If i = 13 And bezdom1 <> "m" And bezdom1 <> "c" And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 50
            If i = 14 And bezdom1 <> "a" And bezdom1 <> "c" And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 50 'obsługa parans i ciąg dalszy niżej
            If Strings.Right(horoskop, 9) = "mundoskop" And (i = 13 Or i = 14 Or i = 16 Or i > 17) Then GoTo 50 'mundoskop
            a(i) = 0
            For j = 1 To i - 1
                If j = 13 And bezdom1 <> "m" And bezdom1 <> "c" And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 70
                If j = 14 And bezdom1 <> "a" And bezdom1 <> "c" And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 70
                If j = 6 And wysCer = False Then GoTo 70
                If j = 12 And wysEri = False Then GoTo 70
                If j = 16 And wysCzk = False Then GoTo 70
                If j = 17 And wysChi = False Then GoTo 70
                If j = 19 And wysVtx = False Then GoTo 70
                If j = 20 And wysPkt = False And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 70
                If (j = 6 Or j = 11 Or j = 12 Or j = 17) And (yy1 < -1 Or yy1 >= 2500) Then GoTo 70
                ' A value of exactly 1000 in s1 excludes these entries as neighbours.
                If ((j = 6 Or j = 11 Or j = 12 Or j = 17) And s1(j) = 1000) Then GoTo 70
                If Strings.Right(horoskop, 9) = "mundoskop" And (j = 13 Or j = 14 Or j = 16 Or j > 17) Then GoTo 70
                If (Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And (j = 6 Or j > 8 And j < 13 Or j = 16 Or j = 17 Or j = 19) Then GoTo 70
                If typ = 1 Then
                    ' With a(i)=0 and j=3, olo is 8. With a(i)=0 and j=2, olo is 8-1=7. With
                    ' a(i)=1 and j=15, olo is 8+2-1-1=8.
                    olo = 8 + 2 * a(i) + (a(i) > 0) + ((j = 2) Or (j = 6) Or (j = 12) Or (j = 13) Or (j = 14)) + (j > 14)
                Else
                    ' The tolerance grows with the level. For i=3, olo is 10, 12, 15, 20 and 30
                    ' for levels 0 to 4. The (i > 14) term appears twice, so i=15 at level 0 gives
                    ' 10-1-1-1=7.
                    olo = 10 + ((i = 2) Or (i = 6) Or (i > 11)) + (i > 14) - 2 * (a(i) = 1) - 5 * (a(i) = 2) - 10 * (a(i) = 3) - 20 * (a(i) = 4) + (i > 14)
                End If
                If typ = 1 Then
                    ' The second test handles wraparound at 360. With olo=8, values 356 and 2
                    ' differ by 354, which is more than 352, so they count as close.
                    If a(i) = a(j) And ((Abs(s1(i) - s1(j)) < olo) Or (Abs(s1(i) - s1(j)) > 360 - olo)) Then
                        a(i) += 1
                        If a(i) > maxV Then maxV = a(i)
                    End If
                Else            'parallele i countras
                    ' Values of 1000 or more are ignored entirely in this branch.
                    If s2(i) < 1000 And s2(j) < 1000 Then
                        If a(i) = a(j) And ((Abs(s2(i) - s2(j)) < olo) Or (Abs(s2(i) - s2(j)) > 360 - olo)) Then
                            a(i) += 1
                            If a(i) > maxV Then maxV = a(i)
                        End If
                    End If
                End If
70:         Next j
50:     Next i
        If typ = 1 Then
            ' The comparison sum is -3 for maxV=2 and 0 for maxV of 5 or more. maxV=2 gives
            ' 0.16*o0 + (o3-0.16*o0)/2 - o0/40. maxV of 5 or more gives 0.135*o0.
            o4 = 0.16 * o0 - (o3 - 0.16 * o0) / 6 * ((maxV < 5) + (maxV < 4) + (maxV < 3)) - o0 / 40 'wyrównanie szerokości 1,2 - 1,5 = 1 0,16*o0 = 1*o1
        Else          'parallele i countras
            ' With maxV=0, o4 = o3 - 1.1*(o1-o2)/3. Each extra level lowers o4 further.
            o4 = o3 - 1.1 * (maxV + 1) * (o1 - o2) / 3
        End If
    End Sub

    Private Sub osoA(ByVal graph As Graphics)

        If osobaA1 <> "" Then lupPrint(osobaA1, graph)
        If nieradixA <> "" And osobaA1 = "" Then lupPrint(nieradixA, graph)
        ' Advances 2.5 rows. If osobaA3 is empty, the routine later steps back 2.5 rows, so the
        ' cursor ends below the last line printed.
        lupLocate(wiersz + 2.5, 1)

        '...imię i nazwisko gospodarza
        If osobaA2 <> "" Then lupPrint(osobaA2, graph) : lupLocate(wiersz + 2.5, 1)
        '...imię i nazwisko agenta
        If osobaA3 <> "" Then lupPrint(osobaA3, graph) Else lupLocate(wiersz - 2.5, 1)

    End Sub

    'retrogradacja geniturowa
    Private Sub retryLupa(ByVal i As Short, ByVal graph As Graphics)

        If i = 6 And wysCer = False Then Exit Sub
        If i = 12 And wysEri = False Then Exit Sub
        If i = 16 And wysCzk = False Then Exit Sub
        If i = 17 And wysChi = False Then Exit Sub
        ' Indices below 3, 13, 14 and 16 never get a marker.
        If i < 3 Or (i > 12 And i < 15) Or i = 16 Then Exit Sub
        If (i = 15 Or i = 18) And iDruk(15) = 0 Then Exit Sub

        hName("Arial") : hSize(12)
        ' The row offset is 3, reduced to 1 for i=15 and 2.5 for i=18. The column shifts left from
        ' kolumna-1, for example by 0.3 more for i=3 and 1 more for i=5.
        hLocate(wiersz + 3 + 2 * (i = 15) + 0.5 * (i = 18), kolumna - 1 + 0.3 * (i = 3 Or i = 4 Or i = 10 Or i = 11) + (i = 5) + 0.7 * (i = 6 Or i = 9) + 0.8 * (i = 18 Or i = 15))
        kredka(12)
        ' Only kka1 values 1 and 2 print, as character codes 82 or 83.
        If kka1(i) > 0 And kka1(i) < 3 Then hPrint(Chr(81 + kka1(i)), graph)

    End Sub

    'graficzne "gumowanie" tła
    Private Sub rpLupa(ByVal i As Short, ByVal graph As Graphics)

        Dim ddx As Double
        Dim ddy As Double

        If wytnij = True And gumuj = True Then

            ' Boolean terms with a negative factor move right. For i=16, ddx is mx/7 - 1 + 0.7.
            ddx = mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * ((i = 2 And sk >= 180) Or i = 14) - 0.2 * ((i = 2 And sk < 180) Or i = 7 Or i = 8 Or i = 13) - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18)    '26 nov. 2010 - p. 07 1
            ddy = ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18)
            ' Index 20 starts one pixel further right.
            m1 = 7 * ddx + 5 - (i = 20)
            ' The base width is 28 units. Each true group subtracts 4, and i=1 adds 7, giving
            ' 35*wp/1.575. i=16 gives 20 units.
            m2 = m1 + (28 + 4 * ((i = 6) Or ((i < 6) And (Strings.Left(horoskop, 10) = "planetoidy") And (nrkol = 0)) Or i > 11 And i <> 13) + 4 * ((i = 16) Or (i = 17)) - 7 * (i = 1)) * wp / 1.575 'żeby gumowało szerzej
            n1 = ddy * 5.5 + 5.5
            n2 = n1 + (32 + 4 * ((i = 6) Or i > 11) + 4 * ((i = 15) Or i > 17)) * wp / 1.575 'żeby gumowało szerzej
            If drukuj = True Or kolor = 0 Then barwa = Color.White Else barwa = kolorekTlaLupki
            mazak = New SolidBrush(barwa)
            ' Abs keeps width and height non-negative for the Rectangle.
            Dim kwadr As New Rectangle(CInt(m1), CInt(n1), CInt(Abs(m2 - m1)), CInt(Abs(n2 - n1)))

            graph.FillRectangle(mazak, kwadr)
            mazak.Dispose()

        End If

        ' Recomputes ddy and ddx as row and column here, because those variables are set only when
        ' erasing is enabled.
        hLocate(ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18), mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * ((i = 2 And sk >= 180) Or i = 14) - 0.2 * ((i = 2 And sk < 180) Or i = 7 Or i = 8 Or i = 13) - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18))    '26 nov. 2010 - p. 07 1

        'druk, właściwe wydrukowanie
        hName("Astrolog2")
        fontStyl = FontStyle.Bold
        If Strings.Left(horoskop, 10) = "planetoidy" And nrkol = 0 Then
            barwa = Color.Black
        Else

            If drukuj = False Then
                barwa2(i)
            Else
                If kolor = 0 Or i = 0 Or i > 12 Then ' kolor
                    barwa = Color.Black
                ElseIf i < 3 Then
                    barwa = Color.Orange
                ElseIf i = 13 Then
                    barwa = Color.Red
                Else
                    barwa = Color.Navy
                End If
            End If
        End If

        ' The size is 13.5, minus 1 for typ above 1, minus 1 for the listed indices, times wp. i=6
        ' with typ=1 gives 12.5*wp.
        hSize((13.5 + (typ > 1) + ((i = 6) Or (i = 12) Or (i > 14) Or ((i < 6) And (Strings.Left(horoskop, 10) = "planetoidy") And (nrkol = 0)))) * wp)
        If Strings.Left(horoskop, 10) = "planetoidy" And nrkol = 0 Then
            hPrint(Mid(planetoidy, i, 1), graph)
        ElseIf i = 0 Then
            hPrint("L", graph)
        ElseIf i = 2 Then
            ' This path resets the style itself and jumps past the normal reset, but still reaches
            ' kredka(16).
            If sk < 180 Then hPrint(Chr(34), graph) : fontStyl = FontStyle.Regular : GoTo 50
            hPrint("2", graph)
        ElseIf i = 13 And lw = "k" Then
            hPrint("-", graph)
        ElseIf i < 18 Then
            hPrint(Chr(32 + i), graph)
        ElseIf i = 18 Then
            hPrint("3", graph)
        ElseIf i = 19 Then
            hName("Astrolog5")
            hPrint("$", graph)
        ElseIf i = 20 Then
            hName("Astrolog5")
            hPrint("P", graph)
        End If

        ' Restores regular style so later text from other routines is not drawn bold.
        fontStyl = FontStyle.Regular
50:     kredka(16)

    End Sub

End Class
