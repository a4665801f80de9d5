' Window in which charts and maps are drawn, printed and stepped, working through module-wide
' state shared with the other forms. Paint takes one of three paths chosen by wloz and odkryj:
' replaying the stored drawing, restoring odkryj without drawing, or a full redraw that also
' reopens druk0.prn in the start-up folder. The timer and the double click set wloz to True and
' call Refresh to reach that full redraw. On the map view (lw = "v") a click inside the chosen
' region computes houses for the pointed place and fills a strip form, and a double click turns
' that place into a new chart. Printing sets orientation in BeginPrint and draws a single page in
' PrintPage.
Partial Public Class frm1
    Inherits System.Windows.Forms.Form

    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    Private Sub frm1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If frmEdytor.Visible = False Then
            ' Set before the test below, so the blokujMysze part of that condition always holds
            ' here.
            blokujMysze = "klik"
            If Control.MouseButtons = Windows.Forms.MouseButtons.Right Then
                ' The right button only runs help.bat minimized and ends the handler.
                Shell("help.bat", AppWinStyle.MinimizedFocus)
                Exit Sub
            End If
            ' And binds tighter than Or, so the bracket reads (klik And standard) Or (jedno And op
            ' = 1).
            If (lw = "v" And Control.MouseButtons = Windows.Forms.MouseButtons.Left And (blokujMysze = "klik" And astrotyp = "standard" Or astrotyp = "jedno" And op = 1)) Then
                Dim ax, ay As Double
                ' The pointer coordinates are kept because the calculation calls in the jedno
                ' branch run before x0 and y0 are put back further down.
                ax = x0 : ay = y0
                ' Latitude (y0) and longitude (x0) bounds for each map region; a click outside the
                ' current region's box does nothing.
                If astromapa = "Świat" And y0 <= 70.1 And y0 >= -60.1 And x0 <= 180 And x0 >= -180 Or
                astromapa = "Afryka" And y0 >= -38.57 And y0 <= 41.02 And x0 >= -19.86 And x0 <= 52.03 Or
                astromapa = "Europa" And y0 >= 34.6 And y0 <= 72.29 And x0 >= -13.53 And x0 <= 58.49 Or
                astromapa = "Azja" And y0 >= -11.41 And y0 <= 68.46 And x0 >= 47.84 And x0 <= 189.81 Or
                astromapa = "Ameryka Północna" And y0 >= 12.4 And y0 <= 70 And x0 >= -170.74 And x0 <= -50.08 Or
                astromapa = "Ameryka Południowa" And y0 >= -58.86 And y0 <= 14.51 And x0 >= -92.57 And x0 <= -33.28 Or
                astromapa = "Ameryka Środkowa" And y0 >= 2.41 And y0 <= 32.08 And x0 >= -122.22 And x0 <= -50.29 Or
                astromapa = "Australia" And y0 >= -47.01 And y0 <= -10 And x0 >= 111.47 And x0 <= 180 Or
                astromapa = "Bliski Wschód" And y0 >= 20.82 And y0 <= 49 And x0 >= 32.29 And x0 <= 76.82 Then


                    If astrotyp = "jedno" Then
                        ' An hour of 24 or more stops the handler before any recalculation.
                        If g >= 24 Then Exit Sub
                        sc = "0"
                        badf()
                        badg()
                        badm()
                        lm = x0 : bm = y0
                        datajul()
                        gdwa()
                        uni()

                        nutacja()
                        epsylon()
                        pozycje("pozy")
                    End If
                    ' bw is "anelek" only while houses are computed for the clicked place, and the
                    ' saved value is put back afterwards.
                    bwzap = bw
                    bw = "anelek"
                    x0 = ax : y0 = ay
                    lm = x0 : bm = y0

                    Call ObliczDomy()
                    Call domy("anelek")
                    ' orient picks which of the two strip forms is filled, frmAstropas or
                    ' frmAstropasH.
                    If orient = False Then
                        frmAstropas.lblMiasta1.Visible = False
                        frmAstropas.lblDomy.Visible = True
                        frmAstropas.lblMiasta2.Visible = False
                        frmAstropas.lblKolko.Visible = True
                        frmAstropas.lblMiasta3.Visible = False
                        frmAstropas.lblPlanety.Visible = True
                        frmAstropas.lblMapa.TextAlign = ContentAlignment.MiddleCenter
                        frmAstropas.lblPołożenie.TextAlign = ContentAlignment.MiddleCenter
                        frmAstropas.lblCzas.TextAlign = ContentAlignment.MiddleCenter

                        frmAstropas.lblMapa.Text = "Położenie domów"
                        frmAstropas.lblCzas.Text = "Położenie planet"

                        ' The house system name is appended to the title unless no houses are
                        ' chosen.
                        If sd <> "Bez domów" Then
                            frmAstropas.lblMapa.Text = frmAstropas.lblMapa.Text & " - " & sd
                            frmAstropas.lblDomy.Refresh()
                        End If

                        frmAstropas.lblPołożenie.Text = databiez & "     " & frmAstrolog.mnuCzas.Text
                        frmAstropas.lblPlanety.Refresh()
                        frmAstropas.lblKolko.Refresh()
                        ' Under Mono the press raises frm1 (its activation by the click) over the
                        ' strip, with no Activated event when frm1 was already active: the strip is
                        ' raised again so that its houses and planets are seen.
                        frmAstropas.BringToFront()
                    Else

                        frmAstropasH.lblMiasta1.Visible = False
                        frmAstropasH.lblDomy.Visible = True
                        frmAstropasH.lblMiasta2.Visible = False
                        frmAstropasH.lblKolko.Visible = True
                        frmAstropasH.lblMiasta3.Visible = False
                        frmAstropasH.lblPlanety.Visible = True
                        frmAstropasH.lblMapa.TextAlign = ContentAlignment.MiddleCenter
                        frmAstropasH.lblPołożenie.TextAlign = ContentAlignment.MiddleCenter
                        frmAstropasH.lblCzas.TextAlign = ContentAlignment.MiddleCenter

                        frmAstropasH.lblMapa.Text = "Położenie domów"
                        frmAstropasH.lblCzas.Text = "Położenie planet"

                        If sd <> "Bez domów" Then
                            frmAstropasH.lblMapa.Text = frmAstropasH.lblMapa.Text & " - " & sd
                            frmAstropasH.lblDomy.Refresh()
                        End If

                        ' With a time text present the horizontal strip shows "Data" and
                        ' dzienbiez, otherwise databiez.
                        If frmAstrolog.mnuCzas.Text <> vbNullString Then
                            frmAstropasH.lblPołożenie.Text = "Data  " & dzienbiez & "     " & frmAstrolog.mnuCzas.Text
                        Else
                            frmAstropasH.lblPołożenie.Text = databiez & "     " & frmAstrolog.mnuCzas.Text
                        End If
                        frmAstropasH.lblPlanety.Refresh()
                        frmAstropasH.lblKolko.Refresh()
                        frmAstropasH.BringToFront()
                    End If

                    bw = bwzap
                    bwzap = vbNullString
                End If
            End If
        End If
    End Sub
    Private Sub frm1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Any runtime error ends the paint with a message giving its number and description.
        On Error GoTo ErrHandler
        ' Under Mono a message box that Animodar shows while frm1 paints repaints frm1 within this
        ' paint; such a repaint would draw and ask again.
        If wAnimodarze Then Exit Sub
        forma = "Frm1"
        ' After formularzykWczyt one paint is skipped when blokTab is False; when blokTab is True
        ' that flag is cleared instead and the paint goes on.
        If formularzykWczyt And Not blokTab Then
            formularzykWczyt = False
            Exit Sub
        End If
        If formularzykWczyt And blokTab Then
            blokTab = False
        End If
        ' Normal repaint: with no pending change the form is redrawn from the stored copy or,
        ' under the magnifier, redrawn at a fitted scale.
        If wloz = False And odkryj <> "ciagly" Then
            kopiaAkt = 0 : drukuj = False

            If lupka Then
                wMax = frmAstrolog.Width - 20
                hMax = frmAstrolog.Height - 70
                skalaX = wMax / (1270)
                ' A VB True is -1, so the divisor is 660 for those views and 540 otherwise; a
                ' parent 1290 wide gives skalaX = 1270 / 1270 = 1.
                skalaY = hMax / (540 - 120 * (lw = "@" Or lw = "3" Or lw = "v" Or Strings.Right(horoskop, 9) = "mundoskop"))
                glowka(e.Graphics)
            Else
                kopiaFormy(e.Graphics)
            End If
        ElseIf odkryj = "kontynuacja" Then
            ' A continuation only restores the previous odkryj value and draws nothing.
            odkryj = odkryjold
        Else
            drukuj = False : kopiuj = False
            ' An open print file number is closed and reused, otherwise FreeFile supplies one;
            ' Output mode starts druk0.prn empty on each full redraw.
            If druknum1 > 0 Then
                FileClose(druknum1)
            Else
                druknum1 = FreeFile()
            End If
            FileOpen(druknum1, Application.StartupPath & "\druk0.prn", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            frmAstrolog.Cursor = Cursors.WaitCursor
            menuHide()
            przyciski()
            menuNie()
            frmAstrolog.menuForm.Refresh()

            ' The scale is found for the magnifier, or for the map view, before glowka draws.
            If lupka Then
                znajdzSkale()
            Else
                If lw = "v" Then
                    znajdzTyp()
                End If
            End If

            glowka(e.Graphics)


            frmAstrolog.Cursor = Cursors.Default
            If blokpas = False Then menuTak()
            ' Clearing wloz sends later paints down the replay path until something sets it again.
            wloz = False

            If odkryj <> "figury" And odkryj <> "dyspozytorzy" Then
                ' gFlag is set to 1 after a full redraw, except when odkryj is "figury" or
                ' "dyspozytorzy".
                gFlag = 1
            End If
        End If
        Exit Sub
ErrHandler:
        MsgBox("Błąd nr " & Err.Number & "   " & Err.Description)
    End Sub
    Private Sub frm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form lives inside the main window; its background is loaded once on load.
        Me.MdiParent = frmAstrolog
        forma = "Frm1"
        WczytajTlo()
    End Sub
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' A fresh PageSettings replaces the defaults only when output goes to a PDF file.
        Dim pagesetup As New Printing.PageSettings

        If pdf And zapisPDF Then
            PrintDocument1.PrinterSettings.PrintFileName = sciezynka
            PrintDocument1.DefaultPageSettings = pagesetup
            If kopiaAkt > 0 Then
                ' Column 1 of kopiaTab holds the stored orientation as text; any other text falls
                ' back to orient.
                If kopiaTab(kopiaAkt, 1) <> "True" And kopiaTab(kopiaAkt, 1) <> "False" Then
                    PrintDocument1.DefaultPageSettings.Landscape = orient
                Else
                    PrintDocument1.DefaultPageSettings.Landscape = CBool(kopiaTab(kopiaAkt, 1))
                End If
            Else
                ' The first = assigns, the second compares, so landscape only when okresowe is "t"
                ' and grafik is set.
                PrintDocument1.DefaultPageSettings.Landscape = okresowe = "t" And grafik
            End If
            PrintPreviewDialog1.Document = PrintDocument1
            PrintDocument1.DocumentName = sciezynka
        Else
            If kopiaAkt > 0 Then
                If kopiaTab(kopiaAkt, 1) <> "True" And kopiaTab(kopiaAkt, 1) <> "False" Then
                    PrintDocument1.DefaultPageSettings.Landscape = orient
                Else
                    PrintDocument1.DefaultPageSettings.Landscape = CBool(kopiaTab(kopiaAkt, 1))
                End If
            Else
                PrintDocument1.DefaultPageSettings.Landscape = okresowe = "t" And grafik
            End If
            PrintPreviewDialog1.Document = PrintDocument1
        End If

    End Sub
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' tlo is saved here and restored after drawing; monochrome output draws with tlo and kolor
        ' at 0.
        stronaWydruku(sender, e.Graphics)
        tlo_old = tlo
        If wydruk_mono Then
            tlo = 0
            kolor = 0
        Else
            tlo = 1
        End If

        Dim page As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings
        With page
            ' True is -1, so "Zestawienie" gets a left margin of 0 and other forms 74, in
            ' hundredths of an inch.
            .Margins.Left = 74 + 74 * (forma = "Zestawienie")
            .Margins.Top = 96
            .Margins.Right = 10
            .Margins.Bottom = 10
            .Landscape = grafik Or forma = "Zestawienie"
        End With
        PrintDocument1.DefaultPageSettings = page
        ' glowka draws the page anew in the listed cases, otherwise kopiaFormy replays the stored
        ' drawing; either way only one page is printed.
        If Len(Application.StartupPath & "\druk0.prn") = 0 Or (frmAstrolog.WindowState = FormWindowState.Maximized And grafik) Or
orient And okresowe = "n" And Not (kopiaAkt > 0 Or horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or (lw = "m" And sortuj And lupka) Or lw = "@") Then
            glowka(e.Graphics)
            e.HasMorePages = False
        Else
            kopiaFormy(e.Graphics)
            e.HasMorePages = False
        End If
        tlo = tlo_old
        ' Negating the -1 of a True comparison gives kolor = 1 when tlo is above zero, else 0.
        If wydruk_mono Then kolor = -(tlo > 0)

    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If lupa Then
            Exit Sub
        ElseIf horoskop = "tranzegar" Or horoskop = "zegar" Or horoskop = "kontaktzegar" Then
            ' ng is read as two-character entries indexed by value, so hour 13 is taken from
            ' positions 27 and 28.
            frmAstrolog.mnuCzas.Text = "Czas : " & Mid(ng, 2 * Now.Hour + 1, 2) & ":" & Mid(ng, 2 * Now.Minute + 1, 2) & ":" _
             & Mid(ng, 2 * Now.Second + 1, 2)
            ' In rektzeg mode both sides are minutes with an offset in hours: day 5 at 10:30 with
            ' sczeg "1" gives 7770, matching d = 5, g = 9, f = 30 with screl "0", so no step is
            ' taken.
            If (Not rektzeg And Not Now.Minute = f) Or (rektzeg And (1440 * Now.Day + 60 * Now.Hour + Now.Minute - 60 * Val(sczeg) <> 1440 * d + 60 * g + f - 60 * Val(screl))) Then
                ' The chart moves one minute per tick, so a larger gap is closed over several
                ' ticks.
                f = f + 1
                Call badf() : Call badg()
                Timer1.Stop()
                ' wloz = True makes the Refresh below take the full redraw path in Paint.
                wloz = True
                Me.Refresh()
            Else
                Timer1.Start()
            End If
        ElseIf odkryj = "ciagly" Then
            ' In continuous mode the tick only sets gFlag to 2.
            gFlag = 2
        Else
            Call ZrobKrok(graph)
        End If


    End Sub

    Private Sub frm1_MenuStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MenuStart

    End Sub
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs)
        ' Margins are in hundredths of an inch: 72 on the left, 96 at the top.
        e.PageSettings.Margins.Left = 72
        e.PageSettings.Margins.Top = 96
    End Sub

    ''' <summary>
    ''' A double click on a point inside the current region's bounds makes that place the chart
    ''' location.
    ''' </summary>
    Private Sub frm1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If (frmEdytor.Visible) Then Exit Sub

        If (lw = "v" And (astromapa = "Świat" And y0 <= 70.1 And y0 >= -60.1 And x0 <= 180 And x0 >= -180 Or
              astromapa = "Afryka" And y0 >= -38.4 And y0 <= 40.2 And x0 >= -20 And x0 <= 52.1 Or
              astromapa = "Europa" And y0 >= 35 And y0 <= 72.1 And x0 >= -13.5 And x0 <= 58.3 Or
              astromapa = "Azja" And y0 >= -11 And y0 <= 68.5 And x0 >= 48 And x0 <= 190 Or
              astromapa = "Ameryka Północna" And y0 >= 12.8 And y0 <= 70 And x0 >= -170.9 And x0 <= -50.3 Or
              astromapa = "Ameryka Południowa" And y0 >= -60 And y0 <= 13.3 And x0 >= -92.4 And x0 <= -33.1 Or
              astromapa = "Ameryka Środkowa" And y0 >= 2.2 And y0 <= 32 And x0 >= -122.1 And x0 <= -50.5 Or
              astromapa = "Australia" And y0 >= -47.2 And y0 <= -10 And x0 >= 111.5 And x0 <= 180 Or
              astromapa = "Bliski Wschód" And y0 >= 21 And y0 <= 49.1 And x0 >= 32.4 And x0 <= 76.7) And (astrotyp = "standard" Or astrotyp = "jedno" And op = 1)) Then

            lblLeon.Text = vbNullString
            lblLeon.Visible = False
            ' The main window is set to 600 high only outside the magnifier, in horizontal
            ' orientation and when not printing.
            If lupka = False And orient And Not (drukuj) Then
                frmAstrolog.Height = 600
            End If
            If astrotyp = "jedno" Then
                If g >= 24 Then Exit Sub
                sc = "0"
                zmiana = "u"
                ' When the zone check returns "m", time is shifted by 4 minutes per degree of
                ' longitude.
                Call SprawdzStrefe(2)
                If sc = "m" Then
                    If liczSekundy Then
                        ' 240 seconds per degree; with minutes instead, lm = 21 adds 84 to f.
                        skd = skd + 240 * lm
                    Else
                        f = f + 4 * lm
                    End If
                End If
                badf()
                badg()
                badm()
                datybiez()

                astrokan = "" : osoba2 = databiez : osoba3 = "" : lm = x0 : bm = y0
            End If

            ' These settings switch the view from the map to a chart for the chosen place.
            lw = "r" : typ = 1 : aw = "f" : bezdom = "n" : tabele = 0

            bwzap = bw
            ' The previous bw is kept in bwzap; "wykres" leads to "horoskop", anything else to
            ' "astrokar".
            If bw = "wykres" Then
                bw = "horoskop"       ' przeskok do wyboru mapy
            Else
                bw = "astrokar"       ' przeskok do wyboru mapy
            End If
            ' Degrees and rounded minutes, with a carry: lm = 21.995 gives 21 and Int(60.2) = 60,
            ' which becomes 22 degrees 0 minutes.
            lm = x0 : l1m = Int(Math.Abs(lm)) : l2m = Int(60 * (Math.Abs(lm) - l1m) + 0.5) : If l2m = 60 Then l1m = l1m + 1 : l2m = 0
            If lm >= 0 Then dg = "E" Else dg = "W"
            bm = y0 : b1m = Int(Math.Abs(bm)) : b2m = Int(60 * (Math.Abs(bm) - b1m) + 0.5) : If b2m = 60 Then b1m = b1m + 1 : b2m = 0
            If bm >= 0 Then sg = "N" Else sg = "S"
            ' wloz = True makes the Refresh below take the full redraw path, after the open strip
            ' form is closed.
            wloz = True
            If Not orient Then
                frmAstropas.Close()
            Else
                frmAstropasH.Close()
            End If

            wpiszTytuł()

            Me.Refresh()
        End If
    End Sub
End Class
