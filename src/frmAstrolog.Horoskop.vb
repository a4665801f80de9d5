' Handles three menu commands of the main form through module-level state strings and flags.
' Horoskop runs a chain of branches on horoskop, odkryj, lw, aw and derel: it sets which menu
' items show, reloads the moment and place where the mode needs it, and either redraws frm1 after
' setting wloz or swaps the open list forms for frm1. Osoby hides this form and opens frmOsoby.
' Druk prints either the chart in frm1 or the frmDruk form through frm1's print dialog, writes to
' a file when the printer name contains "pdf", and restores the magnifier and ink colour
' afterwards.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Convert
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Private Sub mnuHoroskop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHoroskop.Click
        ' The "projekt" case only shows Figury and Stopnie, clears odkryj and redraws; no other
        ' state is touched.
        If horoskop = "projekt" Then
            Me.mnuFigury.Visible = True
            Me.mnuStopnie.Visible = True
            odkryj = ""
            wloz = True
            frm1.Refresh()
            Exit Sub
        End If
        ' This block runs only when odkryj is empty or one of three overlay modes, so any other
        ' odkryj value skips it.
        If odkryj = "" Or odkryj = "sabiany" Or odkryj = "figury" Or odkryj = "dyspozytorzy" Then
            If horoskop = "horefemer" Then
                Me.mnuKrok.Visible = True
                Me.mnuZmiana.Visible = True
                Me.mnuCiagly.Visible = True
                Me.mnuFigury.Visible = True
                Me.mnuDyspozytorzy.Visible = True
                Me.mnuStopnie.Visible = True
                Me.mnuHoroskop.Visible = False
                Me.mnuKontynuacja.Visible = False
                odkryj = ""
                wloz = True
                frm1.Refresh()
                Exit Sub
            End If
            If horoskop = "wektor" Or horoskop = "relacja" Then
                Me.mnuKontynuacja.Visible = False
                przyciski()
            ElseIf (lw = "w" And odkryj = "figury") Or horoskop = "poczęcie" Then
                Me.mnuKontynuacja.Visible = False
            ElseIf odkryjold = "persona" Then
                lw = "f"
                aw = "4"
                odkryj = ""
                typ = 1
                horoskop = "persona"
                nieradix = "Persona"
                ' Restores the birth moment from the A copies, so the persona chart redraws at
                ' that moment rather than at the persona's own.
                y = yyA : m = mmA : d = ddA : g = ggA : f = ffA : skd = skdA : sc = scA
                przyciski()
            End If
        End If
        If horoskop = "astrokar" Then
            Me.mnuPowrot.Visible = True
            Me.mnuDyspozytorzy.Visible = True
            Me.mnuFigury.Visible = True
            Me.mnuStopnie.Visible = True
        ElseIf odkryj = "aspektyHor" Then
            ' A running derivation (derel > 0) keeps aw "e" so that the aw = "e" branch below can
            ' restore the chart's cusps; otherwise aw becomes "h".
            If derel > 0 Then
                aw = "e"
            Else
                aw = "h"
            End If
            lw = "r" : bw = "" : bezdom = "n" : tw = 0 : bw = "" : ekon = 0 : elekt = 0
            horoskop = "horarna"
            ' The horary moment and place are re-read from frmHorarna's controls, so any edits
            ' made there since the chart was drawn take effect.
            y = frmHorarna.Data.Value.Year
            m = frmHorarna.Data.Value.Month
            d = frmHorarna.Data.Value.Day
            g = frmHorarna.Czas.Value.Hour
            f = frmHorarna.Czas.Value.Minute
            sc = frmHorarna.txtStrefa.Text
            mt = Trim(frmHorarna.txtMiasto.Text)
            ptw = Trim(frmHorarna.txtPanstwo.Text)
            ' Convert.ToByte throws OverflowException for values outside 0–255, so the degree and
            ' minute controls must stay in that range.
            l1m = ToByte(frmHorarna.txtDlugStopien.Value)
            l2m = ToByte(frmHorarna.txtDlugMinuty.Value)
            b1m = ToByte(frmHorarna.txtSzerStopien.Value)
            b2m = ToByte(frmHorarna.txtSzerMinuty.Value)
            dg = frmHorarna.txtWE.Text
            sg = frmHorarna.txtNS.Text
            ' Degrees plus minutes over 60, with W and S made negative: 52° 30' S gives -52.5, and
            ' 21° 0' E gives 21.
            lm = l1m + l2m / 60
            If dg = "W" Then lm = -lm
            bm = b1m + b2m / 60
            If sg = "S" Then bm = -bm
            wspolrzgeogr()
            datybiez()
            osoba1 = "Pytanie zadano:" : osoba2 = databiez : osoba3 = mt
            ' The country name is appended to the city only when it differs from "Polska".
            If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)
            typ = 1
        ElseIf Not (lw = "r" And horoskop <> "horarna") Then
            If Microsoft.VisualBasic.Left(horoskop, 9) = "krysztaly" Then
                Me.Hide()
                frmMiasta.Show()
                frmLeonowe.Close()
                tabele = 0
                Me.Show()
                Exit Sub
            ElseIf lw = "t" Then
                Me.mnuKrok.Visible = True : Me.mnuCiagly.Visible = True : Me.mnuZmiana.Visible = True
                Me.mnuFigury.Visible = True : Me.mnuStopnie.Visible = True
                Me.mnuWyborPlanet.Visible = True
                ' Interpretuj appears only when opistran is set and nieradixA is "Radix".
                Me.mnuInterpretuj.Visible = opistran And nieradixA = "Radix"
            End If
        End If
        If odkryj = "zacma" Or odkryj = "fazy" Then
            blokspis = False
            If lw = "t" Then aw = zw
            lw = "f"
            ' aw "10" selects "fazy"; every other aw selects "zacma", and that mode later decides
            ' which list form is closed.
            If aw = "10" Then horoskop = "fazy" Else horoskop = "zacma"
            nieradix = ""
            ' Row lfazy of zac supplies the chart: column 1 jde, 2 g, 3 f, 4 lk, 5 skd. jde is set
            ' before datakal(0) runs, and the time fields are set after it.
            jde = zac(1, lfazy)
            datakal(0)
            g = zac(2, lfazy) : f = zac(3, lfazy) : skd = zac(5, lfazy)
            lk = zac(4, lfazy)
            ezac = 1 : odkryj = "" : typ = 1 : sc = "0"
            zmiana = "u"
            tetka = tetkatra
            ojciec = "miastaMR"
            ' The chart comes from the table, not from a pick in the data form's current list
            ' (spb, which Powrót and the toolbar read).
            spb = 0
            SprawdzStrefe(2)
            wloz = True
            wpiszTytuł()
            ' The end of this Sub closes the list and shows the chart of the chosen row in frm1.
        ElseIf horoskop = "doradixu" Then
            blokspis = True
            menuHide()
            ' The progressed and directed charts are two rings, radix inside, as the data form
            ' draws them (typ 2); the others are single charts.
            typ = 1 - (lw = "o" Or lw = "j")
            If lw = "t" Then
                If odkryjold = "persona" Then
                    lw = "f"
                    nieradix = "Persona"
                    ' Cleared, so that Horoskop after Figury, Dyspozytorzy ... of the persona keeps its
                    ' moment (the odkryjold "persona" branch above sets the birth's, yyA).
                    odkryjold = ""
                ElseIf bw = "1" Then
                    lw = "s"
                    nieradix = "Solariusz"
                ElseIf bw = "2" Then
                    lw = "l"
                    nieradix = "Lunariusz"
                Else
                    nieradix = "Planetariusz"
                End If
                ' For example "Solariusz" becomes "solariusz". A later click then reaches the
                ' branch that tests the last six letters for "ariusz".
                horoskop = LCase(nieradix)
                przyciski()
            ElseIf lw = "o" Then
                y = ypro
                m = mpro
                d = dpro
                g = gpro
                f = fpro
                ' Only aw "1" to "5" name a progression; any other aw leaves horoskop as
                ' "doradixu".
                If aw = "1" Then
                    horoskop = "progrPryGou"
                ElseIf aw = "2" Then
                    horoskop = "progrSek"
                ElseIf aw = "3" Then
                    horoskop = "progrTer"
                ElseIf aw = "4" Then
                    horoskop = "progrPryRze"
                ElseIf aw = "5" Then
                    horoskop = "progrPryZod"
                End If
                przyciski()
            ElseIf lw = "j" Then
                ' Any aw other than "1" selects "dyrekSol".
                If aw = "1" Then
                    horoskop = "dyrekPry"
                Else
                    horoskop = "dyrekSol"
                End If
            ElseIf lw = "h" Then
                ' The harmonic chart is built and drawn here, and the method returns before the
                ' shared tail runs.
                horoskop = "harmon"
                mnuHoroskop.Visible = False
                ZrobHarmon()
                wloz = True
                frm1.Refresh()
                Exit Sub
            ElseIf lw = "#" Then
                horoskop = "poczęcie"
            End If
        ElseIf (Microsoft.VisualBasic.Left(horoskop, 6) = "harmon") And (horoskop <> "harmon") Then
            kontharm = "n"
            mnuKontynuacja.Visible = True
            mnuKontynuacja.Text = "Zamiana"
        ElseIf lw = "o" Or lw = "j" Then
            y = ypro
            m = mpro
            d = dpro
            g = gpro
            f = fpro
            przyciski()
        ElseIf Microsoft.VisualBasic.Right(horoskop, 6) = "ariusz" Then 'For Each ariusz
            przyciski()
        End If
        AktForm = 1
        ' Figury starts a new figure search (lf = 0, gFlag = 4) except for transit charts (lw "k",
        ' mode ending "Tra"), which are handled two branches below.
        If odkryj = "figury" And (Not (lw = "k" And Microsoft.VisualBasic.Right(horoskop, 3) = "Tra")) Then
            lf = 0
            gFlag = 4
            If horoskop = "wektor" Then lw = "t"
        ElseIf (horoskop = "partner" And odkryj = "figtra") Then
            lz = 0 : zz = False
        ElseIf (odkryj = "figury" Or odkryj = "figtra") And (lw = "k" And Microsoft.VisualBasic.Right(horoskop, 3) = "Tra") Then
            ' For transit figures, the transit positions (skon), aspect table (avkon, 20 by 20)
            ' and cusps (xkon, 12) are copied over the radix arrays that the figure search reads.
            lz = 0
            For ilos1 As Short = 1 To 20
                sA(ilos1) = skon(ilos1)
                For ilos As Short = 1 To 20
                    avrad(ilos1, ilos) = avkon(ilos1, ilos)
                Next
            Next
            For ilos As Short = 1 To 12 : xA(ilos) = xkon(ilos) : Next
        End If
        If aw = "l" Then
            ' aw "l" toggles the derivation. In the second phase (derel 1 to 2) aw is cleared and
            ' the mode returns to radix. In the first phase derel becomes 1 and the derived
            ' ascendant angle is computed.
            If derel = 1 Then
                derel = 2 : aw = Nothing
                If horoskop = "doradixu" Then
                    ' The frame is landscape (1270 by 540) only on screen with orient set, and
                    ' portrait (790 by 940) otherwise; the form is kept 20 px wider and 70 px
                    ' taller than frm1.
                    If orient And Not drukuj Then
                        frm1.Height = 540 : Me.Height = 610
                        frm1.Width = 1270 : Me.Width = 1290
                    Else
                        frm1.Height = 940 : Me.Height = 1010
                        frm1.Width = 790 : Me.Width = 810
                    End If
                End If
                horoskop = "radix"
                dery()
            Else
                derel = 1 : AktForm = 1
                wspolrzgeogr()
                lc = lcrad - lr + lm
                ' Normalises lc into [0, 360) using the floor from Int: 370 gives 370 - 360 = 10,
                ' and -20 gives -20 - 360·(-1) = 340.
                lc = lc - 360# * Int(lc / 360#)
            End If
        ElseIf aw = "e" Then
            ' Ending a derivation resets aw to "" for a radix or "h" for a horary chart; any other
            ' mode keeps aw "e".
            If horoskop = "radix" Then
                aw = ""
            ElseIf horoskop = "horarna" Then
                aw = "h"
            End If
            dom = 1 : derel = 0
            ' The chart's own cusps, kept in vader when the derivation began (mnuDerywacja).
            For a As Byte = 1 To 12 : x(a) = vader(a) : Next
        End If
        odkryj = "" : wpiszTytuł()
        wloz = True
        ' Phase and eclipse charts close their list form and re-show frm1. Me is hidden first and
        ' shown last so that it ends up in front.
        If horoskop = "fazy" Then
            frmFazy.Close()
            menuHide()
            Me.Hide()
            frm1.Show()
            Me.Show()
            Exit Sub
        ElseIf horoskop = "zacma" Then
            frmZacmienia.Close()
            menuHide()
            Me.Hide()
            frm1.Show()
            Me.Show()
            Exit Sub
        ElseIf horoskop = "gwiazdy133" Or horoskop = "arabskieTab" Then
            lw = "r"
            typ = 1
            menuHide()
            Me.Hide()
            Dim ilosc As Short
            ' Counts the ticked entries, 1–135 stars or 1–460 points. More than 30 restores the
            ' list's lw and menus and returns with the list still open. Otherwise slot 0 is set as
            ' the "any selected" marker and the list is closed.
            If horoskop = "gwiazdy133" Then
                ilosc = 0
                For i As Short = 1 To 135
                    If gwiazda(i) = True Then ilosc = ilosc + 1
                Next
                If ilosc > 30 Then
                    MsgBox("Można umieścić do 30 gwiazd na horoskopie radix, zmniejsz liczbę wybranych gwiazd", MsgBoxStyle.Exclamation, "Wybór gwiazd stałych")
                    lw = "g"
                    menuShow()
                    Me.Show()
                    Exit Sub
                Else
                    gwiazda(0) = True
                    frmGwiazdy133.Close()
                End If
            Else
                ilosc = 0
                For i As Short = 1 To 460
                    If arab(i) = True Then ilosc = ilosc + 1
                Next
                If ilosc > 30 Then
                    MsgBox("Można umieścić do 30 PA na horoskopie radix, zmniejsz liczbę wybranych PA", MsgBoxStyle.Exclamation, "Wybór punktów arabskich")
                    lw = "q"
                    menuShow()
                    Me.Show()
                    Exit Sub
                Else
                    arab(0) = True
                    frmArabskie.Close()
                End If
            End If
            wpiszTytuł()
            frm1.Show()
            Me.Show()
            Exit Sub
        ElseIf horoskop = "astrokar" Then
            ' Returning from this mode restores the overlay that was active before it.
            odkryj = odkryjold
            frm1.Refresh()
            Exit Sub
        End If
        frm1.Refresh() 'For All others
    End Sub
    Private Sub mnuOsoby_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOsoby.Click
        ' tabele = 1 marks table browsing; the wait cursor covers the time frmOsoby takes to load,
        ' and the title uses the list's current subject in capitals.
        ctr = 0
        tabele = 1
        Me.Cursor = Cursors.WaitCursor
        Me.Hide()
        frmMenuHide()
        tytuł = "S P I S   D A N Y C H   H O R O S K O P O W Y C H   -   P R Z E G L Ą D A N I E   S P I S U   " & UCase(spistemat(0))
        Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        lw = "x" : horoskop = "osoby"
        frmOsoby.Show()
        Me.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub mnuDruk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruk.Click
        ' The magnifier state and ink colour are saved here and restored at the end, because
        ' printing forces black ink and a 1:1 scale.
        Dim lupkaz As Boolean = lupka : Dim atramz As Color = atrament
        pdf = False : drukuj = False : drukujPoziom = False : atrament = Color.Black : kopiaAkt = 0
        If (frm1.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            frm1.PrintDocument1.PrinterSettings = frm1.PrintDialog1.PrinterSettings
            Dim pr As String = frm1.PrintDocument1.PrinterSettings.PrinterName
            ' Looks for "pdf" anywhere in the printer name, ignoring case, by sliding a
            ' three-character window; names shorter than three characters skip the loop.
            For ix As Short = 1 To Len(pr) - 2
                wyraz = Mid(pr, ix, 3)
                If LCase(wyraz) = "pdf" Then pdf = True : Exit For
            Next
            ' A visible frm1 means a chart is printed; otherwise the frmDruk form is printed.
            If frm1.Visible Then
                If pdf And zapisPDF Then sciezkaPDF()
                drukuj = True
                If lupka Then lupka = False : skalaX = 1.0F : skalaY = 1.0F : skalaF = 1.0F
                With frm1.PrintDocument1
                    ' StandardPrintController prints without showing the page-progress dialog.
                    .PrintController = New System.Drawing.Printing.StandardPrintController()
                    ' Landscape is the truth value of (okresowe = "t" And grafik), not an
                    ' assignment to okresowe.
                    .PrinterSettings.DefaultPageSettings.Landscape = okresowe = "t" And grafik
                    If pdf And zapisPDF Then
                        ' PrintToFile is switched off again straight after the job, so later
                        ' prints to the same settings go to the printer.
                        .PrinterSettings.PrintToFile = True
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        .PrinterSettings.PrintToFile = False
                        MsgBox("Obraz horoskopu zapisano w pliku " & sciezynka, 64, "Zapis do pliku PDF ")
                    Else
                        .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                        .Print()
                    End If
                End With
            Else
                ' For forms, the PDF goes to the Obrazy_pdf folder under the program's startup
                ' path, named after formDruk.
                If pdf And zapisPDF Then sciezynka = Application.StartupPath & "/Obrazy_pdf/" & formDruk & ".pdf"
                With frmDruk.PrintDocument1
                    .PrinterSettings.PrinterName = pr
                    .PrintController = New System.Drawing.Printing.StandardPrintController()
                    .PrinterSettings.DefaultPageSettings.Landscape = False
                    If pdf And zapisPDF Then
                        .PrinterSettings.PrintToFile = True
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        .PrinterSettings.PrintToFile = False
                        MsgBox("Obraz formularza zapisano w pliku " & sciezynka, 64, "Zapis do pliku PDF ")
                    Else
                        .PrintController = New System.Drawing.Printing.StandardPrintController()
                        .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                        .Print()
                    End If
                End With
            End If
        End If
        ' Reset on every exit path, including a cancelled dialog, so drawing code no longer sees
        ' print mode.
        drukuj = False : pdf = False : drukujPoziom = False : lupka = lupkaz : atrament = atramz
    End Sub
End Class
