' Loads and draws the background map for a chart, resets the program's shared state when returning
' to the menu, and applies the colour scheme selected by tlo. All three procedures work only
' through module-level globals rather than return values. WczytajTlo sets the colours and, for tlo
' 0, clears mapkol. wczytajMape reads tlo and mapkol to choose between the plain and the coloured
' map files. wczytajMape also leaves bmtx, bmty, bmtz and bmtF set, and with par 1 translates
' graph so that later drawing lands on the map. wczytajMenu clears the chart state, including
' bitmapa when lw is "v", and with par 1 shows the main menu.
Partial Module Proced
    Public Sub wczytajMape(ByVal par As Byte, ByVal graph As System.Drawing.Graphics)
        ' Picks the map file from tlo and mapkol. A name that matches no branch leaves bitmapa and
        ' the bmt offsets at their earlier values. The Bitmap constructor throws if the file is
        ' missing.
        ' Only a map loaded here is disposed: bitmapa may meanwhile hold a screen copy that
        ' bitmapa1 to bitmapa6 of a set (frmLupa) still use.
        Dim staraMapa As System.Drawing.Image = bitmapa
        ' Keeps, across calls, the last bitmap this procedure created, so that it can be disposed
        ' once a newer one replaces it; it is Nothing until the first successful load.
        Static wczytana As System.Drawing.Image
        If astromapa = "Świat" Then
            ' The plain world map is used when mapkol is False or tlo is 0. Tlo 0 or 1 gives
            ' Mapa01.jpg and tlo 3 gives Mapa03.jpg, while the coloured branch with tlo 3 gives
            ' Mapa3.jpg.
            If mapkol = False Or tlo = 0 Then
                If tlo < 2 Then
                    bitmapa = New Bitmap(Application.StartupPath & "/Mapy/Mapa01.jpg")
                Else
                    bitmapa = New Bitmap(Application.StartupPath & "/Mapy/Mapa0" & tlo.ToString & ".jpg")
                End If
            Else
                bitmapa = New Bitmap(Application.StartupPath & "/Mapy/Mapa" & tlo.ToString & ".jpg") 'Kolorowe
            End If

            ' CInt(True) is -1 in VB, so the subtraction adds 100*skalaX when orient is set and
            ' the map is not being printed. With skalaX 1 this gives 67+100 = 167 on screen and 67
            ' when printing or without orient.
            bmtx = (67 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            bmty = (60 * skalaY)
            bmtz = 0
        ElseIf astromapa = "Europa" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Europa.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Europa0.gif")
            End If
            bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            ' Only the 30 is scaled here. With skalaY 1, orient on and no printing, the result is
            ' 60-30 = 30; otherwise it is 60.
            bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
            bmtz = -30
        ElseIf astromapa = "Afryka" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Afryka.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Afryka0.gif")
            End If
            bmtx = (121 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            ' Here the whole sum is scaled, so orient on screen gives (60-60)*skalaY = 0 and any
            ' other case gives 60*skalaY.
            bmty = ((60 + 60 * CInt(orient And drukuj = False)) * skalaY)
            bmtz = -60
        ElseIf astromapa = "Ameryka Południowa" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/AmerPld.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/AmerPld0.gif")
            End If
            bmtx = (172 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            bmty = ((60 + 60 * CInt(orient And drukuj = False)) * skalaY)
            bmtz = -60
        ElseIf astromapa = "Ameryka Północna" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/AmerPln.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/AmerPln0.gif")
            End If
            bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
            bmtz = -30
        ElseIf astromapa = "Azja" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Azja.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Azja0.gif")
            End If
            bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
            bmtz = -30
        ElseIf astromapa = "Bliski Wschód" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/BlisWsch.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/BlisWsch0.gif")
            End If
            bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
            bmtz = -30
        ElseIf astromapa = "Australia" Then
            If (tlo > 0) And (mapkol = True) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Australia.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/Australia0.gif")
            End If
            bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
            bmty = (60 * skalaY)
            bmtz = 0
        ElseIf astromapa = "Ameryka Środkowa" Then
            If ((tlo > 0) And (mapkol = True)) Then
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/AmerSr.gif")
            Else
                bitmapa = New System.Drawing.Bitmap(Application.StartupPath & "/Mapy/AmerSr0.gif")
            End If
            bmtx = ((7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX))
            bmty = ((60 * skalaY))
            bmtz = 0
        End If
        ' A matching branch always assigns a new bitmap, so an unchanged reference means nothing
        ' was loaded and nothing must be disposed.
        If bitmapa IsNot staraMapa Then
            If wczytana IsNot Nothing Then wczytana.Dispose()
            wczytana = bitmapa
        End If
        If drukuj = True Then
            ' The product is a Double that is converted to Integer when assigned. A width of 1000
            ' gives 999.4, which is stored as 999, so the printed map ignores skalaX and skalaY.
            Dim sizeX As Integer = bitmapa.Width * 0.9994
            Dim sizeY As Integer = bitmapa.Height * 0.9994

            ' CInt(Not orient) is -1 when orient is off, which shifts the printed map right by
            ' 18*skalaX and down by 96*skalaY; with orient on, it is drawn at bmtx, bmty.
            graph.DrawImage(bitmapa, bmtx - 18 * CInt(Not orient) * skalaX, bmty - 96 * CInt(Not orient) * skalaY, sizeX, sizeY)
        Else
            ' On screen, the map is stretched by skalaX and skalaY from the offset point.
            graph.DrawImage(bitmapa, bmtx, bmty, bitmapa.Width * skalaX, bitmapa.Height * skalaY)
        End If


        ' bmtF keeps the map's x offset even if the header block below sets bmtx to 0.
        bmtF = bmtx
        ' With par 1 the translate below always runs; the header is drawn first only for
        ' on-screen, oriented astrocartography with no odkryj value and one of the four maps
        ' listed.
        If par = 1 Then 'dla astrokartografii
            If orient And Not drukuj And horoskop = "astrokar" And odkryj = "" And _
               (astromapa = "Europa" Or astromapa = "Azja" Or astromapa = "Ameryka Północna" Or _
                astromapa = "Bliski Wschód") Then
                ' The header is positioned with zero offsets; the block at the end of this branch
                ' then recomputes them for the translate.
                bmtx = 0
                bmty = 0
                graph.Transform.Reset()
                hSize(10)
                hName("Arial")
                ' Inside this branch orient is on and drukuj is off, and the map is none of the
                ' two named here, so the row works out to 42+16 = 58.
                hlocate(0, 42 - 16 * CInt(orient And drukuj = False) + 52 * CInt(orient And drukuj = False And (astromapa = "Afryka" Or astromapa = "Ameryka Południowa")))
                wstawLogo(graph)
                hSize(10)
                hprint("A S T R O K A R T O G R A F I A", graph)
                hSize(9)
                hName("Arial")
                ' With orient on screen, this evaluates to 10-9 = 1.
                hlocate(0, 10 + 9 * CInt(orient And drukuj = False))
                If orient And Not drukuj And (astromapa = "Afryka" Or astromapa = "Ameryka Południowa") Then
                    hlocate(4, 1)
                End If
                hprint(astromapa, graph)
                If Not orient Or drukuj = True Or astromapa = "Świat" Or astromapa = "Afryka" Or astromapa = "Ameryka Środkowa" Or _
                   astromapa = "Ameryka Południowa" Or astromapa = "Australia" Then
                    hprint("", graph)
                    hlocate(wiersz, 10 + 9 * CInt(orient And drukuj = False))
                Else
                    hprint("  ", graph)

                End If
                datybiez()
                hprint(databiez, graph)
                strefka(3, graph) 'dla astrokartografii
                ' Restores the map offset after the header so the translate below moves later
                ' drawing onto the map. The 7 is scaled here, as in the first calculation.
                If astromapa = "Europa" Then
                    bmtx = 7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX
                    bmty = 60 + 30 * CInt(orient And drukuj = False) * skalaY
                ElseIf astromapa = "Ameryka Północna" Then

                    bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
                    bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
                ElseIf astromapa = "Azja" Then

                    bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
                    bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
                ElseIf astromapa = "Bliski Wschód" Then
                    bmtx = (7 * skalaX - 100 * CInt(orient And drukuj = False) * skalaX)
                    bmty = (60 + 30 * CInt(orient And drukuj = False) * skalaY)
                End If
            End If
            ' Shifts all later drawing on graph by the map offset, added to any transform graph
            ' already has; callers drawing chart points after this call work in map coordinates.
            graph.TranslateTransform(bmtx, bmty)
        End If
    End Sub

    Public Sub wczytajMenu(ByVal par As Integer)
        If frmAstrolog.mnuSolariusz.ShortcutKeys = 0 Then wyraz = "nie" Else wyraz = "tak"
        ' The panel is hidden and sized to the form less 20 by 43 before Timer2 starts; a form of
        ' 800 by 600 gives a panel of 780 by 557.
        If animek = True Then
            frmAstrolog.Panel1.Visible = False
            frmAstrolog.Panel1.Width = frmAstrolog.Width - 20
            frmAstrolog.Panel1.Height = frmAstrolog.Height - 43
            frmAstrolog.Timer2.Start()
        End If
        ' lw is tested here because it is cleared further down; when it is "v", the map image and
        ' jestastro are dropped as well.
        If lw = "v" Then bitmapa = Nothing : jestastro = False
        aw = Nothing
        bw = Nothing
        derel = 0
        bewu = Nothing
        zw = ""
        ' The flags record that these forms are open; each is cleared together with closing, so a
        ' later call does not close the form again.
        If gwiazda(0) = True Then frmGwiazdOpis.Close() : gwiazda(0) = False
        If arab(0) = True Then frmArabskie.Close() : arab(0) = False
        ' Only for a horary chart whose rulership differs from the one saved on entry. On Yes,
        ' iDruk(9) is restored before zmienWladztwo runs and is copied to iDruk(0) afterwards; on
        ' No, both stay as they are.
        If horoskop = "horarna" And władPam <> iDruk(9) Then
            If MsgBox("'Obecne władztwo jest inne, jak władztwo wejściowe do formularza horarnego" & vbCrLf & "Czy chcesz je zmienić na poprzednie?", MsgBoxStyle.YesNo, "Określenie władztwa planetarnego") = MsgBoxResult.Yes Then
                iDruk(9) = władPam
                zmienWladztwo()
                iDruk(0) = iDruk(9)
            End If
        End If
        lupZac = Nothing
        lupJal = Nothing
        LupData = Nothing
        lw = Nothing
        ctr = 0
        okresowe = "n"
        rektzeg = False
        cykl = 0
        blokTab = False
        grafik = False
        odkryj = Nothing 'odkrycia
        odkryjold = Nothing
        tabele = 0
        kopiuj = False 'zawartość kliknięcia
        wyraz = Nothing
        wyrazOpa = Nothing
        forma = Nothing
        wyliczone = False
        horoskopbiezacy = False
        ' The dataplik of a record restored from the current list (a progression's key) is not the
        ' next chart's: its head and its own record would take it.
        dataplik = Nothing
        frmDane.cmdWykreslHoroskop.Text = "Wykreśl horoskop"
        frmAstrolog.Text = "ASTROLOG 5.0 DEMO"
        ' Only par 1 switches horoskop to "menu" and shows the menu; other values just reset the
        ' state above and gFlag.
        If par = 1 Then
            horoskop = "menu"
            frmAstrolog.Show()
            frmAstrolog.menuForm.Visible = False
            frmAstrolog.menuAstrolog1.Show()
            frmAstrolog.menuAstrolog2.Show()
            frmAstrolog.Panel1.Show()
            frmAstrolog.Opacity = 1
            wyraz = Nothing
        End If
        gFlag = 0
    End Sub

    ''' <summary>
    ''' Maps tlo 0 to 6 onto the colours of frm1 and the menu panel, the background brush and
    ''' colour, and the ink colour. A value outside that range changes nothing except kolorekTla.
    ''' </summary>
    Public Sub WczytajTlo()
        ' Tlo 0 is the only value that sets kolor to 0 and forces mapkol off, which makes
        ' wczytajMape load the plain map files.
        If tlo = 0 Then
            kolor = 0
            frm1.BackColor = Color.White
            frm1.ForeColor = Color.Black
            frmAstrolog.menuForm.BackColor = Color.White
            frmAstrolog.menuForm.ForeColor = Color.Black
            kolorPedzla = Brushes.White
            kolorTla = Color.White
            atrament = Color.Black
            barwa = atrament
            mapkol = False
        ElseIf tlo = 1 Then
            kolor = 1
            frm1.BackColor = Color.White
            frm1.ForeColor = Color.Black
            frmAstrolog.menuForm.BackColor = Color.White
            frmAstrolog.menuForm.ForeColor = Color.Black
            kolorPedzla = Brushes.White
            kolorTla = Color.White
            atrament = Color.Black
            barwa = atrament
        ElseIf tlo = 2 Then
            kolor = 1
            If kolZyw = True Or ter = True Then
                frm1.BackColor = Color.FromArgb(192, 192, 255)
                frmAstrolog.menuForm.BackColor = Color.FromArgb(192, 192, 255)
                kolorTla = Color.FromArgb(192, 192, 255)
            Else
                frm1.BackColor = Color.FromArgb(192, 192, 255)
                frmAstrolog.menuForm.BackColor = Color.FromArgb(192, 192, 255)
                kolorTla = Color.FromArgb(192, 192, 255)
            End If
            frm1.ForeColor = Color.Black
            frmAstrolog.menuForm.ForeColor = Color.Black
            ' This is the only scheme whose brush colour differs from kolorTla; here the brush is
            ' dark grey while the background is light lavender.
            kolorPedzla = New SolidBrush(Color.FromArgb(64, 64, 64))
            atrament = Color.Black
            barwa = atrament
        ElseIf tlo = 3 Then
            kolor = 1
            frm1.BackColor = Color.Navy
            frm1.ForeColor = Color.White
            frmAstrolog.menuForm.BackColor = Color.Navy
            frmAstrolog.menuForm.ForeColor = Color.White
            kolorTla = Color.Navy
            kolorPedzla = Brushes.Navy
            ' Ink is white on the dark backgrounds (tlo 3, 5 and 6) and black on the others, and
            ' barwa always follows atrament.
            atrament = Color.White
            barwa = atrament
        ElseIf tlo = 4 Then
            kolor = 1
            frm1.BackColor = Color.Silver
            frm1.ForeColor = Color.Black
            frmAstrolog.menuForm.BackColor = Color.Silver
            frmAstrolog.menuForm.ForeColor = Color.Black
            kolorTla = Color.Silver
            kolorPedzla = Brushes.Silver
            atrament = Color.Black
            barwa = atrament
        ElseIf tlo = 5 Then
            kolor = 1
            If kolZyw = True Or ter = True Then
                frm1.BackColor = Color.FromArgb(64, 64, 64)
                frmAstrolog.menuForm.BackColor = Color.FromArgb(64, 64, 64)
                kolorTla = Color.FromArgb(64, 64, 64)
                kolorPedzla = New SolidBrush(Color.FromArgb(64, 64, 64))
            Else
                frm1.BackColor = Color.FromArgb(64, 64, 64)
                frmAstrolog.menuForm.BackColor = Color.FromArgb(64, 64, 64)
                kolorTla = Color.FromArgb(64, 64, 64)
                kolorPedzla = New SolidBrush(Color.FromArgb(64, 64, 64))
            End If
            frm1.ForeColor = Color.White
            frmAstrolog.menuForm.ForeColor = Color.White
            atrament = Color.White
            barwa = atrament
        ElseIf tlo = 6 Then
            kolor = 1
            frm1.BackColor = Color.Black
            frm1.ForeColor = Color.White
            frmAstrolog.menuForm.BackColor = Color.Black
            frmAstrolog.menuForm.ForeColor = Color.White
            kolorTla = Color.Black
            kolorPedzla = Brushes.Black
            atrament = Color.White
            barwa = atrament
        End If
        ' Read back from the form after the branches, so with an unmatched tlo it keeps whatever
        ' colour frm1 already had.
        kolorekTla = frm1.BackColor
    End Sub
End Module
