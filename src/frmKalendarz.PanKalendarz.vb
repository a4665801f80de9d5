' Paints a month calendar as a grid of seven day columns under a weekday header, scaled from a
' 990x640 layout when lupka is set. A first pass draws each cell's text from panTabela. A second
' pass reads that text as a day number and uses it to index the per-day tables: TABKDRUK, TABKDATA
' and TABKRODZ, plus tabWZK, tabKul, tabSadD, tabDek and tabZna in bio mode. In "kalendarzBio"
' mode it adds time bars, bands and a legend. All these tables, the scale flags and the mode
' strings are form state that must be filled before the panel is painted.
Partial Public Class frmKalendarz
    Inherits Form

    ''' <summary>
    ''' Redraws everything on each Paint event, and nothing is cached between calls. Positions are
    ''' written for scale 1 and multiplied by skalaX or skalaY. When Double results are passed to
    ''' Rectangle or assigned to Integer variables, they are narrowed to Integer with rounding.
    ''' </summary>
    Private Sub panKalendarz_Paint(sender As Object, e As PaintEventArgs) Handles panKalendarz.Paint
        ' When maluj is False, only a white area is painted and none of the tables below are read.
        If maluj = False Then
            e.Graphics.FillRectangle(Brushes.White, 0, 0, 970, 570)
            Exit Sub
        End If
        ' With lupka, the factors follow the form size against a 990x640 base. For example, a form
        ' 1485 wide gives skalaX 1.5, so a 138-pixel column becomes 207. Without lupka, everything
        ' is drawn at 1:1.
        If lupka = True Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 640
        Else
            skalaX = 1
            skalaY = 1
        End If
        Dim b As Brush = Brushes.White
        Dim kolorTla As Brush = Brushes.White
        ' Each paint loads these images from the Kalendarz folder beside the executable, and New
        ' Bitmap throws if a file is absent.
        Dim Faza0 As New Bitmap(Application.StartupPath & "/Kalendarz/Faza0.bmp")
        Dim ZacmaS As New Bitmap(Application.StartupPath & "/Kalendarz/ZacmaS.bmp")
        Dim ZacmaK As New Bitmap(Application.StartupPath & "/Kalendarz/ZacmaK.bmp")
        Dim btm As Boolean = False
        Dim jc As Integer = 0
        Dim bjd As Integer = 0
        Dim bjm As Integer = 0
        Dim gsqbe As Short = 0
        Dim gmqbe As Short = 0
        Dim gsqbet As Short = 0
        Dim gmqbet As Short = 0
        Dim y6 As Integer = 0
        Dim cKol As Brush = Brushes.White
        Dim kolszer As Integer
        ' Font sizes scale with skalaY only and are rounded by CInt. At skalaY 1.3 the 7-point
        ' font becomes CInt(9.1) = 9 points.
        Dim frmDz As New Font("Arial", CInt(7.0F * skalaY), FontStyle.Regular)
        Dim frmTd As New Font("Arial", CInt(9.0F * skalaY), FontStyle.Regular)
        Dim frmT As New Font("Arial", CInt(10.0F * skalaY), FontStyle.Regular)
        Dim frmK As New Font("Arial", CInt(11.0F * skalaY), FontStyle.Regular)
        Dim frmJ As New Font("Arial", CInt(12.0F * skalaY), FontStyle.Regular)
        Dim frmJt As New Font("Arial", CInt(14.0F * skalaY), FontStyle.Regular)
        Dim fontA4 As New Font("Astrolog4", CInt(9.0F * skalaY), FontStyle.Regular)
        Dim fontA4K As New Font("Astrolog4", CInt(10.0F * skalaY), FontStyle.Regular)
        Dim fontA14 As New Font("Astrolog1", CInt(10.0F * skalaY), FontStyle.Regular)
        Dim fontA1 As New Font("Astrolog1", CInt(9.0F * skalaY), FontStyle.Regular)
        Dim bsx As Integer
        Dim bsy As Integer
        Dim zjr As Integer = 0
        Dim zmc As Integer = 0
        Dim zdk As Double = 0
        Dim dtwysokosc As Integer
        Dim kolxb(7) As Integer
        Dim r As Rectangle = New Rectangle()
        Dim dtd As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim dtq As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim dtl As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim dtp As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim dta As System.Drawing.StringFormat = New System.Drawing.StringFormat

        ' dtd centres text both ways, dtl anchors it top-left, dtp top-right and dta top-centre.
        ' dtq keeps the default settings.
        dtd.Alignment = StringAlignment.Center
        dtd.LineAlignment = StringAlignment.Center
        dtl.Alignment = StringAlignment.Near
        dtl.LineAlignment = StringAlignment.Near
        dtp.Alignment = StringAlignment.Far
        dtp.LineAlignment = StringAlignment.Near
        dta.Alignment = StringAlignment.Center
        dta.LineAlignment = StringAlignment.Near
        ' bsx, bsy, dtwysokosc and kolszer are Integers, so each scaled product is rounded when
        ' assigned. At scale 1 the grid origin is (2,2), header cells are 20 high and columns are
        ' 138 wide.
        bsx = 2 * skalaX
        bsy = 2 * skalaY
        dtwysokosc = 20 * skalaY ' wysokosc danych w tabeli kalendarza
        kolszer = 138 * skalaX
        ' kolxb holds the left edges of the seven day columns. At scale 1 these are 2, 140, 278,
        ' 416, 554, 692 and 830, so the last column ends at 968.
        kolxb(0) = bsx
        For ip As Short = 1 To 6
            kolxb(ip) = kolxb(ip - 1) + kolszer
        Next

        barwa = Color.White 'tlo dlatekstu kolorowego

        ' In colour mode the header cells for the first six columns are filled navy, the seventh
        ' is red, and all get white outlines and later white labels. In mono mode the cells only
        ' get black outlines and black labels.
        If wydruk_mono = False Then

            b = Brushes.White
            For imp As Short = 0 To 6
                If wydruk_mono = False Then
                    If imp < 6 Then
                        e.Graphics.FillRectangle(Brushes.Navy, New Rectangle(kolxb(imp), bsy, kolszer, dtwysokosc))
                    Else
                        e.Graphics.FillRectangle(Brushes.Red, New Rectangle(kolxb(imp), bsy, kolszer, dtwysokosc))
                    End If
                    e.Graphics.DrawRectangle(Pens.White, kolxb(imp), bsy, kolszer, dtwysokosc)
                Else
                    e.Graphics.DrawRectangle(Pens.Black, kolxb(imp), bsy, kolszer, dtwysokosc)
                End If
            Next
        Else
            b = Brushes.Black
            For imp As Short = 0 To 6
                e.Graphics.DrawRectangle(Pens.Black, kolxb(imp), bsy, kolszer, dtwysokosc)
            Next
        End If
        ' Each weekday name is centred in the same rectangle as its header cell, with brush b set
        ' by the mode branch above.
        e.Graphics.DrawString("Poniedziałek", frmJ, b, New Rectangle(kolxb(0), bsy, kolszer, dtwysokosc), dtd)
        e.Graphics.DrawString("Wtorek", frmJ, b, New Rectangle(kolxb(1), bsy, kolszer, dtwysokosc), dtd)
        e.Graphics.DrawString("Sroda", frmJ, b, New Rectangle(kolxb(2), bsy, kolszer, dtwysokosc), dtd)
        e.Graphics.DrawString("Czwartek", frmJ, b, New Rectangle(kolxb(3), bsy, kolszer, dtwysokosc), dtd)
        e.Graphics.DrawString("Piątek", frmJ, b, New Rectangle(kolxb(4), bsy, kolszer, dtwysokosc), dtd)
        e.Graphics.DrawString("Sobota", frmJ, b, New Rectangle(kolxb(5), bsy, kolszer, dtwysokosc), dtd)
        e.Graphics.DrawString("Niedziela", frmJ, b, New Rectangle(kolxb(6), bsy, kolszer, dtwysokosc), dtd)
        ' The outer frame is 566 high at scale 1. This equals the 20-pixel header plus six
        ' 91-pixel rows; five 110-pixel rows reach 570.
        e.Graphics.DrawRectangle(Pens.Black, bsx, bsy, 7 * kolszer, CInt(566 * skalaY))
        ' From here b starts black. Kind 17 entries and the bio bands reassign it, and later draws
        ' that use b keep whatever colour was last set.
        b = Brushes.Black
        SprawdzDzienTygodnia(1, mp, yp)
        ' (dt = 0) is -1 when True, so a dt of 0 becomes 0 + 7*1 = 7. Any other value is unchanged
        ' because the comparison yields 0.
        dt = CShort(dt + (7 * -(dt = 0)))
        ' m and y are set to mp and yp before verdat() runs, so it works on the same month and
        ' year passed to SprawdzDzienTygodnia just above.
        m = mp
        y = yp
        verdat()

        ' Six 91-pixel rows are used in bio mode, when wd is 30 and dt is 7, or when wd is 31 and
        ' dt is 6 or 7. Otherwise there are five 110-pixel rows. The later tests compare
        ' dtwysokosc with CInt(91 * skalaY), which works because both values are rounded the same
        ' way.
        If horoskop = "kalendarzBio" Or (wd = 30 And dt = 7) Or (wd = 31 And dt > 5) Then
            dtwysokosc = 91 * skalaY
        Else
            dtwysokosc = 110 * skalaY
        End If

        ' True converts to -1, so the upper bound is 4 + 1 = 5 (six rows) in the 91-pixel layout
        ' and 4 (five rows) otherwise. Rows begin 20 pixels below bsy, under the header.
        For um As Short = 0 To 4 - (dtwysokosc = CInt(91 * skalaY))
            For imp As Short = 0 To 6
                e.Graphics.DrawRectangle(Pens.Black, kolxb(imp), CInt(bsy + 20 * skalaY + (dtwysokosc * um)), kolszer, dtwysokosc)
                ' Draws the cell's text top-left in the 14-point font before any icons or bars are
                ' added on top of it.
                e.Graphics.DrawString(panTabela(um, imp), frmJt, Brushes.Black, New Rectangle(kolxb(imp), bsy + 20 * skalaY + (dtwysokosc * um), kolszer, dtwysokosc), dtl)
            Next imp
        Next um

        ' The second pass repeats the row bound of the first, so it visits exactly the cells that
        ' were just outlined.
        For pk As Short = 0 To 4 - (dtwysokosc = CInt(91 * skalaY))
            For imp As Short = 0 To 6
                wyraz = panTabela(pk, imp)
                ' VB compares a string with Nothing as if it were "", so blank or whitespace-only
                ' cells fall through to the filler colours. Any other text must parse as a Byte,
                ' since CByte throws on non-numeric text. The resulting d indexes every per-day
                ' table used below.
                If Trim(wyraz) <> Nothing Then
                    ' wstawianie ikon dla planet do tablicy
                    d = CByte(Trim(wyraz))
                    ik = 0

                    btm = False
                    ' TABKDRUK(d, 0) holds the entry count for day d, and a count of 0 skips the
                    ' loop. Entries 1 to n carry display text in TABKDRUK, a second text in
                    ' TABKDATA and a kind code in TABKRODZ, which chooses the branch below.
                    For i1 As Integer = 1 To TABKDRUK(d, 0)
                        Dim xi1 As Integer = CInt(TABKDRUK(d, 0))
                        ' wyraz1 and wyraz2 are refreshed only for positive kind codes; for zero
                        ' or negative codes they keep the previous entry's text.
                        If TABKRODZ(d, i1) > 0 Then
                            wyraz1 = TABKDRUK(d, i1)
                            wyraz2 = TABKDATA(d, i1)
                        End If
                        ' Codes below 7 set ik to 1. Codes 3 to 6 draw Faza0 to Faza3 (code minus
                        ' 3) as an icon at the cell's top-right with right-aligned black text.
                        ' Code 1 draws ZacmaK and code 2 draws ZacmaS, both with red text. Codes
                        ' of 0 or below draw nothing. Each drawn icon loads a new Bitmap from
                        ' disk, and its width and height both use skalaY, so it stays square.
                        If TABKRODZ(d, i1) < 7 Then
                            ik = 1
                            If TABKRODZ(d, i1) > 2 Then
                                e.Graphics.DrawImage(New Bitmap(Application.StartupPath & "/Kalendarz/Faza" & (TABKRODZ(d, i1) - 3).ToString & ".bmp"), CInt(kolxb(imp) + kolszer - (22 * skalaX)), CInt(bsy + (22 * skalaY) + (dtwysokosc * pk)), CInt(20 * skalaY), CInt(20 * skalaY))
                                e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Black, New Rectangle(kolxb(imp) - (25 * skalaX), bsy + (25 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtp)
                            ElseIf TABKRODZ(d, i1) = 1 Then
                                e.Graphics.DrawImage(New Bitmap(Application.StartupPath & "/Kalendarz/ZacmaK.bmp"), CInt(kolxb(imp) + kolszer - (22 * skalaX)), CInt(bsy + (22 * skalaY) + (dtwysokosc * pk)), CInt(20 * skalaY), CInt(20 * skalaY))
                                e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Red, New Rectangle(kolxb(imp) - (25 * skalaX), bsy + (25 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtp)
                            ElseIf TABKRODZ(d, i1) = 2 Then
                                e.Graphics.DrawImage(New Bitmap(Application.StartupPath & "/Kalendarz/ZacmaS.bmp"), CInt(kolxb(imp) + kolszer - (22 * skalaX)), CInt(bsy + (22 * skalaY) + (dtwysokosc * pk)), CInt(20 * skalaY), CInt(20 * skalaY))
                                e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Red, New Rectangle(kolxb(imp) - (25 * skalaX), bsy + (25 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtp)
                            End If
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, i1) = 9 And TABKRODZ(d, i1 + 1) = 10 And btm = False Then ' Bio wsch i zach jednego dnia
                            If tabWZK(d, 1) < tabWZK(d, 3) Then
                                e.Graphics.DrawString(TABKDRUK(d, i1) & TABKDATA(d, i1), frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                e.Graphics.DrawString(TABKDRUK(d, i1 + 1) & TABKDATA(d, i1 + 1), frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (75 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            Else
                                e.Graphics.DrawString(TABKDRUK(d, i1 + 1) & TABKDATA(d, i1 + 1), frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                e.Graphics.DrawString(TABKDRUK(d, i1) & TABKDATA(d, i1), frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (70 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            End If
                            ' The first two characters of TABKDATA are read as hours and the last
                            ' two as minutes; for "18:05" this gives 18 and 5. gsqbe and gmqbe
                            ' always come from the kind 9 entry, and gsqbet and gmqbet from the
                            ' kind 10 entry. These times feed the blue bar drawn further down.
                            gsqbe = CShort(Strings.Left(TABKDATA(d, i1), 2))
                            gmqbe = CShort(Strings.Right(TABKDATA(d, i1), 2))
                            gsqbet = CShort(Strings.Left(TABKDATA(d, i1 + 1), 2))
                            gmqbet = CShort(Strings.Right(TABKDATA(d, i1 + 1), 2))
                            btm = True
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, i1) = 10 And TABKRODZ(d, i1 + 1) = 9 And btm = False Then ' Bio wsch i zach jednego dnia
                            ' Same pair with kind 10 first. The indices are swapped when reading
                            ' the times, so start and end keep the same roles as above.
                            e.Graphics.DrawString(TABKDRUK(d, i1) & TABKDATA(d, i1), frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            e.Graphics.DrawString(TABKDRUK(d, i1 + 1) & TABKDATA(d, i1 + 1), frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (70 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            gsqbe = CShort(Strings.Left(TABKDATA(d, i1 + 1), 2))
                            gmqbe = CShort(Strings.Right(TABKDATA(d, i1 + 1), 2))
                            gsqbet = CShort(Strings.Left(TABKDATA(d, i1), 2))
                            gmqbet = CShort(Strings.Right(TABKDATA(d, i1), 2))
                            btm = True
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, i1) = 9 And btm = False Then
                            e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            gsqbe = CShort(Strings.Left(TABKDATA(d, i1), 2))
                            gmqbe = CShort(Strings.Right(TABKDATA(d, i1), 2))
                            gsqbet = 0
                            gmqbet = 0
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, i1) = 10 And btm = False Then
                            e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Navy, New Rectangle(kolxb(imp) + (75 * skalaX), bsy + (40 * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            gsqbe = 0
                            gmqbe = 0
                            gsqbet = CShort(Strings.Left(TABKDATA(d, i1), 2))
                            gmqbet = CShort(Strings.Right(TABKDATA(d, i1), 2))
                        ElseIf horoskop = "kalendarzBio" And (TABKRODZ(d, i1) = 7 Or TABKRODZ(d, i1) = 8) Then
                            ' ik + 1 - (ik = 1) maps 0 to 1, 1 to 3, 2 to 3 and 3 to 4. So after a
                            ' phase or eclipse entry (ik = 1), one text line is skipped. Line ik
                            ' sits 5 + 14*(ik - 1) pixels below the cell top at scale 1.
                            ik = CShort(ik + 1 - (ik = 1))
                            e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Red, New Rectangle(kolxb(imp), bsy + (25 * skalaY) + (14 * (ik - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                        ElseIf horoskop = "kalendarzBio" And (TABKRODZ(d, i1) = 11 Or TABKRODZ(d, i1) = 12) Then
                            ik = CShort(ik + 1 - (ik = 1))
                            e.Graphics.DrawString(wyraz1, fontA1, Brushes.Red, New Rectangle(kolxb(imp) - (15 * skalaX), bsy + (25 * skalaY) + (14 * (ik - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                            e.Graphics.DrawString(wyraz2, frmTd, Brushes.Red, New Rectangle(kolxb(imp) + (10 * skalaX), bsy + (25 * skalaY) + (14 * (ik - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                        ElseIf horoskop = "kalendarzBio" And (TABKRODZ(d, i1) = 13 Or TABKRODZ(d, i1) = 14) Then
                            ik = CShort(ik + 1 - (ik = 1))
                            e.Graphics.DrawString(wyraz1, fontA1, Brushes.Red, New Rectangle(kolxb(imp) - (15 * skalaX), bsy + (25 * skalaY) + (14 * (ik - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                            e.Graphics.DrawString(wyraz2, frmTd, Brushes.Red, New Rectangle(kolxb(imp) + (10 * skalaX), bsy + (25 * skalaY) + (14 * (ik - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                        ElseIf horoskop = "kalendarzBio" And TABKRODZ(d, i1) = 15 Then
                            ik = CShort(ik + 1 - (ik = 1))
                            e.Graphics.DrawString(wyraz1 & wyraz2, frmTd, Brushes.Navy, New Rectangle(kolxb(imp), bsy + (25 * skalaY) + (14 * (ik - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                        ElseIf TABKRODZ(d, i1) = 16 Then
                            If horoskop = "kalendarzBio" Then
                                ik = CShort(ik + 1 - (ik = 1))
                                If CInt(TABKDRUK(d, 0)) < 8 + (dtwysokosc = CInt(91 * skalaY)) Then
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) - (20 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (ik - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (25 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (ik - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                ElseIf ik < 8 + (dtwysokosc = CInt(91 * skalaY)) Then
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (ik - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (42 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (ik - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                Else
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) + (78 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (ik - 6 - (dtwysokosc = CInt(91 * skalaY)))) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (118 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (ik - 6 - (dtwysokosc = CInt(91 * skalaY)))) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                End If
                            Else
                                ' Outside bio mode the line comes from i1, so entries of any kind
                                ' keep their slot even if they drew nothing. On a crowded day,
                                ' entries 1 and 2 are centred at -15/+20. Entries below the
                                ' threshold go to the left column at x+2/x+35, and the rest to the
                                ' right column at x+71/x+104, starting on the third line.
                                If CShort(TABKDRUK(d, 0)) < 8 + (dtwysokosc = CInt(91 * skalaY)) Then
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) - (20 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (25 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                ElseIf i1 < 3 Then
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) - (15 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (20 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                ElseIf i1 < 8 + (dtwysokosc = CInt(91 * skalaY)) Then
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (35 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 1)) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                Else
                                    e.Graphics.DrawString(wyraz1, fontA4, Brushes.Blue, New Rectangle(kolxb(imp) + (71 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 6 - (dtwysokosc = CInt(91 * skalaY)))) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                    e.Graphics.DrawString(wyraz2, frmTd, Brushes.Blue, New Rectangle(kolxb(imp) + (104 * skalaX), bsy + (25 * skalaY) + (14 * skalaY * (i1 - 6 - (dtwysokosc = CInt(91 * skalaY)))) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                End If
                            End If
                        ElseIf horoskop <> "kalendarzBio" And TABKRODZ(d, i1) = 17 Then
                            If Strings.Left(wyraz1, 1) = Chr(34) Then
                                wyraz3 = Mid(wyraz1, 3, 1)
                            Else
                                wyraz3 = Mid(wyraz1, 2, 1)
                            End If
                            If wyraz3 = "[" Then
                                b = Brushes.DarkOrange
                            ElseIf wyraz3 = "." Or wyraz3 = "]" Or wyraz3 = "'" Then
                                b = Brushes.Green
                            ElseIf wyraz3 = ";" Or wyraz3 = "/" Or wyraz3 = "," Then
                                b = Brushes.Red
                            End If
                            If CShort(TABKDRUK(d, 0)) < 8 + (dtwysokosc = CInt(91 * skalaY)) Then
                                e.Graphics.DrawString(wyraz1, fontA4, b, New Rectangle(kolxb(imp) - (20 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                e.Graphics.DrawString(wyraz2, frmTd, b, New Rectangle(kolxb(imp) + (25 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                            ElseIf i1 < 3 Then
                                e.Graphics.DrawString(wyraz1, fontA4, b, New Rectangle(kolxb(imp) - (15 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                                e.Graphics.DrawString(wyraz2, frmTd, b, New Rectangle(kolxb(imp) + (20 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dta)
                            ElseIf i1 < 8 + (dtwysokosc = CInt(91 * skalaY)) Then
                                e.Graphics.DrawString(wyraz1, fontA4, b, New Rectangle(kolxb(imp) + (2 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                e.Graphics.DrawString(wyraz2, frmTd, b, New Rectangle(kolxb(imp) + (35 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 1) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            Else
                                e.Graphics.DrawString(wyraz1, fontA4, b, New Rectangle(kolxb(imp) + (71 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 6 - (dtwysokosc = CInt(91 * skalaY))) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                                e.Graphics.DrawString(wyraz2, frmTd, b, New Rectangle(kolxb(imp) + (104 * skalaX), bsy + (25 * skalaY) + (14 * (i1 - 6 - (dtwysokosc = CInt(91 * skalaY))) * skalaY) + (dtwysokosc * pk), kolszer, dtwysokosc), dtl)
                            End If
                        End If
                        ' The bio bars sit inside the entry loop, so they are drawn again for each
                        ' entry of the day, onto the same pixels.
                        If horoskop = "kalendarzBio" Then ' dodanie paseczka dla horoskopu bio
                            If TABKRODZ(d, i1) = 9 Or TABKRODZ(d, i1) = 10 Then
                                ' A time maps to an x offset within the column as kolszer *
                                ' minutes / 1440. At scale 1, 18:00 gives 138*1080/1440 = 103.5,
                                ' which CInt rounds to the even value 104.
                                bjd = CInt(kolszer * ((60 * gsqbe) + gmqbe) / 1440)
                                bjm = CInt(kolszer * ((60 * gsqbet) + gmqbet) / 1440)
                                ' At scale 1, y6 works out to 26 pixels above the cell's bottom
                                ' edge, and the bar is 3 pixels high.
                                y6 = CInt(bsy + (dtwysokosc * (pk + 1)) - (8 * skalaY)) + CInt(2 * skalaY)
                                ' If the start is before the end, one segment is drawn. Otherwise
                                ' the period wraps past midnight and is split into two pieces. For
                                ' example, start 20:00 (115) and end 06:00 (CInt(34.5) = 34) fill
                                ' 0–34 and 115–138.
                                If bjd < bjm Then
                                    r = New Rectangle(kolxb(imp) + bjd, y6, bjm - bjd, 3 * skalaY)
                                    e.Graphics.FillRectangle(Brushes.Blue, r)
                                Else
                                    r = New Rectangle(kolxb(imp), y6, bjm, 3 * skalaY)
                                    e.Graphics.FillRectangle(Brushes.Blue, r)
                                    r = New Rectangle(kolxb(imp) + bjd, y6, kolszer - bjd, 3 * skalaY)
                                    e.Graphics.FillRectangle(Brushes.Blue, r)
                                End If
                            End If
                            ' tabKul(d, 1) below 100 is taken as hours, with minutes in tabKul(d,
                            ' 2); values of 100 or more skip the marker. The 3x3 red square is
                            ' centred on that time, on the bar's line.
                            If tabKul(d, 1) < 100 Then
                                jc = CInt(kolszer * ((60 * tabKul(d, 1)) + tabKul(d, 2)) / 1440)
                                y6 = CInt(bsy + (dtwysokosc * (pk + 1)) - (8 * skalaY)) + CInt(2 * skalaY)
                                r = New Rectangle(kolxb(imp) + jc - (1 * skalaX), y6, 3 * skalaX, 3 * skalaY)
                                e.Graphics.FillRectangle(Brushes.Red, r)
                            End If
                            ' The planting band starts 22 pixels above the cell bottom at scale 1
                            ' and is 10 high.
                            y6 = CInt(bsy + (dtwysokosc * (pk + 1)) - (2 * skalaY))
                            ' A tabSadD day is green across the whole column. For a tabDek row
                            ' whose day is d, rows 1 and 3 fill from the left edge up to their
                            ' time, and rows 2 and 4 fill from their time to the right edge. At
                            ' scale 1, 06:30 is 390 minutes, giving CInt(37.375) = 37.
                            If tabSadD(d) = True Or tabDek(1, 1) = d Or tabDek(2, 1) = d Or tabDek(3, 1) = d Or tabDek(4, 1) = d Then
                                ' Only the first matching condition sets r, so tabSadD takes
                                ' priority over the tabDek rows, and row 1 over rows 2 to 4. A new
                                ' SolidBrush is created for each match.
                                mazak = New SolidBrush(Color.Green)
                                If tabSadD(d) = True Then
                                    r = New Rectangle(kolxb(imp), y6, kolszer, 10 * skalaY)
                                ElseIf tabDek(1, 1) = d Then
                                    jc = (60 * tabDek(1, 2)) + tabDek(1, 3)
                                    jc = CInt(kolszer * jc / 1440)
                                    r = New Rectangle(kolxb(imp), y6, jc, 10 * skalaY)
                                ElseIf tabDek(2, 1) = d Then
                                    jc = (60 * tabDek(2, 2)) + tabDek(2, 3)
                                    jc = CInt(kolszer * jc / 1440)
                                    r = New Rectangle(kolxb(imp) + jc, y6, kolszer - jc, 10 * skalaY)
                                ElseIf tabDek(3, 1) = d Then
                                    jc = (60 * tabDek(3, 2)) + tabDek(3, 3)
                                    jc = CInt(kolszer * jc / 1440)
                                    r = New Rectangle(kolxb(imp), y6, jc, 10 * skalaY)
                                ElseIf tabDek(4, 1) = d Then
                                    jc = (60 * tabDek(4, 2)) + tabDek(4, 3)
                                    jc = CInt(kolszer * jc / 1440)
                                    r = New Rectangle(kolxb(imp) + jc, y6, kolszer - jc, 10 * skalaY)
                                End If
                                e.Graphics.FillRectangle(mazak, r)
                                ' On a full-day band the label is centred on the column middle, 2
                                ' pixels above the band's top.
                                If tabSadD(d) = True Then
                                    e.Graphics.DrawString("c z a s   s a d z e n i a", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.White, kolxb(imp) + CInt(kolszer / 2), y6 - 2, dta)
                                End If
                            End If
                            ' Moving down 12 makes the 10-pixel element band end exactly on the
                            ' cell's bottom edge.
                            y6 = CInt(y6 + (12 * skalaY))
                            ' A value of 1 to 4 in tabZna(d, 1) marks a change at the time in
                            ' columns 2 and 3. Left of the change uses cKol and right uses b. The
                            ' pairs form a cycle in which cKol is the colour of the previous
                            ' value: 1 gets DeepSkyBlue before OrangeRed, and 2 gets OrangeRed
                            ' before Gold. A value above 4 leaves both brushes unchanged.
                            If tabZna(d, 1) > 0 Then
                                jc = CInt(kolszer * ((60 * tabZna(d, 2)) + tabZna(d, 3)) / 1440)
                                If tabZna(d, 1) = 1 Then
                                    b = Brushes.OrangeRed
                                    cKol = Brushes.DeepSkyBlue
                                ElseIf tabZna(d, 1) = 2 Then
                                    b = Brushes.Gold
                                    cKol = Brushes.OrangeRed
                                ElseIf tabZna(d, 1) = 3 Then
                                    b = Brushes.Lime
                                    cKol = Brushes.Gold
                                ElseIf tabZna(d, 1) = 4 Then
                                    b = Brushes.DeepSkyBlue
                                    cKol = Brushes.Lime
                                End If
                                r = New Rectangle(kolxb(imp), y6, jc, 10 * skalaY)
                                e.Graphics.FillRectangle(cKol, r)
                                r = New Rectangle(kolxb(imp) + jc, y6, kolszer - jc, 10 * skalaY)
                                e.Graphics.FillRectangle(b, r)
                            Else
                                ' If no change falls on this day, the whole band takes the colour
                                ' of the previous day's value in tabZna(d - 1, 1) and shows that
                                ' value's word. This reads the row at index d - 1.
                                If tabZna(d - 1, 1) = 1 Then
                                    b = Brushes.OrangeRed
                                ElseIf tabZna(d - 1, 1) = 2 Then
                                    b = Brushes.Gold
                                ElseIf tabZna(d - 1, 1) = 3 Then
                                    b = Brushes.Lime
                                ElseIf tabZna(d - 1, 1) = 4 Then
                                    b = Brushes.DeepSkyBlue
                                End If
                                r = New Rectangle(kolxb(imp), y6, kolszer, 10 * skalaY)
                                e.Graphics.FillRectangle(b, r)
                                If tabZna(d - 1, 1) = 1 Then
                                    ' The words match the values 1 to 4 in the same order as the
                                    ' legend swatches.
                                    e.Graphics.DrawString("o w o c", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, kolxb(imp) + CInt(kolszer / 2), y6 - 4, dta)
                                ElseIf tabZna(d - 1, 1) = 2 Then
                                    e.Graphics.DrawString("k o r z e ń", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, kolxb(imp) + CInt(kolszer / 2), y6 - 3, dta)
                                ElseIf tabZna(d - 1, 1) = 3 Then
                                    e.Graphics.DrawString("k w i a t", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, kolxb(imp) + CInt(kolszer / 2), y6 - 3, dta)
                                ElseIf tabZna(d - 1, 1) = 4 Then
                                    e.Graphics.DrawString("l i ś ć", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, kolxb(imp) + CInt(kolszer / 2), y6 - 3, dta)
                                End If
                            End If
                        End If

                    Next i1
                ElseIf kolform = 1 Or kolform = 3 Then
                    e.Graphics.FillRectangle(Brushes.LightSteelBlue, New Rectangle(kolxb(imp), bsy + CInt((20 * skalaY) + (dtwysokosc * pk)), kolszer, dtwysokosc))
                Else
                    e.Graphics.FillRectangle(Brushes.Silver, New Rectangle(kolxb(imp), bsy + CInt((20 * skalaY) + (dtwysokosc * pk)), kolszer, dtwysokosc))
                End If

            Next imp
        Next pk
        ' The legend is a 414x89 box at (554,479) at scale 1, painted white over the lower-right
        ' part of the grid.
        If horoskop = "kalendarzBio" Then 'dodawanie legendy
            bsx = 554 * skalaX
            bsy = 479 * skalaY
            ' Splits aya, with its sign dropped, into degrees, minutes and rounded seconds,
            ' carrying any 60s upward. For example, 23.999999 gives 23 degrees and 59.99994
            ' minutes. The seconds are Int(59.9964 + 0.5) = 60, which becomes 0 and carries to 60
            ' minutes, which becomes 0 and carries to 24 degrees.
            zjr = Int(Math.Abs(aya))
            zdk = 60 * (Math.Abs(aya) - zjr)
            zmc = Int(60 * (zdk - Int(zdk)) + 0.5)
            zdk = CInt(Int(zdk))
            If zmc = 60 Then
                zmc = 0
                zdk = zdk + 1
            End If
            If zdk = 60 Then
                zdk = 0
                zjr = zjr + 1
            End If
            r = New Rectangle(bsx, bsy, 414 * skalaX, 89 * skalaY)
            e.Graphics.FillRectangle(Brushes.White, r)
            e.Graphics.DrawRectangle(Pens.Black, bsx, bsy, CInt(414 * skalaX), CInt(89 * skalaY))
            ' The ayanamsa line is shown only for "konstelacyjny" and "stały". Any other zodtyp
            ' prints just the description text.
            If zodtyp = "konstelacyjny" Then
                ' Each number n is shown as the two characters of ng starting at position 2n+1; n
                ' 5 takes characters 11 and 12. Past the end of ng, Mid returns empty text.
                e.Graphics.DrawString("Ayanamsa " & Mid(ng, (2 * zjr) + 1, 2) & "° " & Mid(ng, CInt(2 * zdk) + 1, 2) & "' " & Mid(ng, (2 * zmc) + 1, 2) & Chr(34), New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (5 * skalaX)), bsy)
                e.Graphics.DrawString("Zodiak konstelacyjny, wg granicy gwiazdozbiorów", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (135 * skalaX)), bsy)
            ElseIf zodtyp = "stały" Then
                e.Graphics.DrawString("Ayanamsa " & Mid(ng, (2 * zjr) + 1, 2) & "° " & Mid(ng, CInt(2 * zdk) + 1, 2) & "' " & Mid(ng, (2 * zmc) + 1, 2) & Chr(34), New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (5 * skalaX)), bsy)
                e.Graphics.DrawString("Zodiak stały, znaki zodiaku po 30°", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (145 * skalaX)), bsy)
            Else
                e.Graphics.DrawString("Zodiak zmienny, od punktu równonocy wiosennej, znaki zodiaku po 30°", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (5 * skalaX)), bsy)
            End If
            ' The swatches repeat the cell drawing: a blue bar with a red 3x3 dot, then four
            ' 100x10 bands in the colours and order used for tabZna values 1 to 4.
            e.Graphics.DrawString("Legenda: ", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (5 * skalaX)), CInt(bsy + (13 * skalaY)))
            r = New Rectangle(CInt(bsx + (65 * skalaX)), CInt(bsy + (20 * skalaY)), CInt(40 * skalaX), CInt(3 * skalaY))
            e.Graphics.FillRectangle(Brushes.Blue, r)
            r = New Rectangle(CInt(bsx + (84 * skalaX)), CInt(bsy + (20 * skalaY)), CInt(3 * skalaX), CInt(3 * skalaY))
            e.Graphics.FillRectangle(Brushes.Red, r)
            e.Graphics.DrawString("Księżyc nad horyzontem", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Blue, CInt(bsx + (115 * skalaX)), CInt(bsy + (13 * skalaY)))
            e.Graphics.DrawString("Kulm - kulminacja górna", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Blue, CInt(bsx + (262 * skalaX)), CInt(bsy + (13 * skalaY)))
            r = New Rectangle(CInt(bsx + (5 * skalaX)), CInt(bsy + (30 * skalaY)), CInt(100 * skalaX), CInt(10 * skalaY))
            e.Graphics.FillRectangle(Brushes.OrangeRed, r)
            e.Graphics.DrawString("o w o c", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (50 * skalaX)), CInt(bsy + (35 * skalaY)), dtd)
            r = New Rectangle(CInt(bsx + (5 * skalaX)), bsy + CInt(43 * skalaY), CInt(100 * skalaX), CInt(10 * skalaY))
            e.Graphics.FillRectangle(Brushes.Gold, r)
            e.Graphics.DrawString("k o r z e ń", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (50 * skalaX)), CInt(bsy + (48 * skalaY)), dtd)
            r = New Rectangle(CInt(bsx + (5 * skalaX)), CInt(bsy + (56 * skalaY)), CInt(100 * skalaX), CInt(10 * skalaY))
            e.Graphics.FillRectangle(Brushes.Lime, r)
            e.Graphics.DrawString("k w i a t", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (50 * skalaX)), CInt(bsy + (61 * skalaY)), dtd)
            r = New Rectangle(CInt(bsx + (5 * skalaX)), CInt(bsy + (69 * skalaY)), CInt(100 * skalaX), CInt(10 * skalaY))
            e.Graphics.FillRectangle(Brushes.DeepSkyBlue, r)
            e.Graphics.DrawString("l i ś ć", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (50 * skalaX)), CInt(bsy + (74 * skalaY)), dtd)
            ' The second and third legend columns sit 125 pixels apart. Each Astrolog1 symbol is
            ' paired with an Arial description 10 pixels to its right.
            bsx = bsx + CInt(125 * skalaX)
            e.Graphics.DrawString("Pg - Perygeum", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, bsx, CInt(bsy + (30 * skalaY)))
            e.Graphics.DrawString("Ag - Apogeum", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, bsx, CInt(bsy + (43 * skalaY)))
            e.Graphics.DrawString("/", New Font("Astrolog1", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, bsx, CInt(bsy + (56 * skalaY)))
            e.Graphics.DrawString(" - Węzeł wstępujący", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, CInt(bsx + (10 * skalaX)), CInt(bsy + (56 * skalaY)))
            e.Graphics.DrawString("3", New Font("Astrolog1", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, bsx, CInt(bsy + (69 * skalaY)))
            e.Graphics.DrawString(" - Węzeł zstępujący", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, CInt(bsx + (10 * skalaX)), CInt(bsy + (69 * skalaY)))
            bsx = bsx + CInt(125 * skalaX)
            e.Graphics.DrawString("c", New Font("Astrolog1", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, bsx, CInt(bsy + (30 * skalaY)))
            e.Graphics.DrawString(" - Maksymalna deklinacja", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, CInt(bsx + (10 * skalaX)), CInt(bsy + (30 * skalaY)))
            e.Graphics.DrawString("b", New Font("Astrolog1", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, bsx, CInt(bsy + (43 * skalaY)))
            e.Graphics.DrawString(" - Mimimalna deklinacja", New Font("Arial", 9.0F * skalaY, FontStyle.Regular), Brushes.Red, CInt(bsx + (10 * skalaX)), CInt(bsy + (43 * skalaY)))
            ' A green sample like the tabSadD band, with the same spaced label.
            r = New Rectangle(CInt(bsx + (3 * skalaX)), CInt(bsy + (60 * skalaY)), CInt(150 * skalaX), CInt(10 * skalaY))
            e.Graphics.FillRectangle(Brushes.Green, r)
            e.Graphics.DrawString("c z a s   s a d z e n i a", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.White, CInt(bsx + (75 * skalaX)), CInt(bsy + (65 * skalaY)), dtd)
            e.Graphics.DrawString("nie przerabiać mleka w Pg", New Font("Arial", 8.0F * skalaY, FontStyle.Regular), Brushes.Black, CInt(bsx + (10 * skalaX)), CInt(bsy + (70 * skalaY)))
        End If
        ' The copy text is drawn at the current bsx and at bsy plus a scaled 684. Outside bio mode
        ' that is (2, 686) at scale 1. In bio mode bsx and bsy still hold the shifted legend
        ' values.
        e.Graphics.DrawString(copy, frmDz, (New SolidBrush(Color.Black)), New PointF(bsx, bsy + CInt(684 * skalaY)))

        ' This is reached only on full paints; the early exit taken when maluj is False leaves the
        ' cursor as it was.
        Me.Cursor = Cursors.Default
    End Sub
End Class
