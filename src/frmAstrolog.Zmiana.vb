' Handles the main form's menu. Most items pick a chart kind by writing shared fields such as
' horoskop, ctr, lw, blokspis and bewu, hiding this form, calling frmMenuHide and opening frmDane.
' The rest move the shown chart through time: mnuZmiana picks the step size or opens frmRamka,
' mnuCiagly starts and stops a timed run on frm1.Timer1 that ends in ZrobKrok, and mnuPoprzedni
' steps one unit back and then recalculates or refreshes frm1. Branches are chosen by comparing
' these string fields with fixed text, so a spelling change in one place must be matched in all of
' them.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.ToolStripButton
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

#Region "Menu"
    Private Sub mnuZmiana_Click(sender As Object, e As EventArgs) Handles mnuZmiana.Click
        Call menuNie()
        Me.Cursor = Cursors.Default
        ' Strings.Left(bw, 6) matches both wykres and wykresmies, so this branch runs whatever
        ' step unit is current. Any other chart opens frmRamka instead.
        If horoskop = "astrokar" And odkryj = "astropas" And Strings.Left(bw, 6) = "wykres" Then 'wykres sferyczny
            If Not (astrowyraz = "X") Then
                ' The menu caption itself holds the state. Each click advances 1 day, 1 month, -1
                ' month, -1 day and back to 1 day, with kroksfe the sign, jednsfe the unit letter
                ' and jedsfe the label. Text matching none of the four is left unchanged here.
                If mnuKrok.Text = "Krok: 1 dzień" Then : mnuKrok.Text = "Krok: 1 mies."
                    kroksfe = 1 : jednsfe = "m" : jedsfe = "mies."
                ElseIf mnuKrok.Text = "Krok: 1 mies." Then : mnuKrok.Text = "Krok: -1 mies."
                    kroksfe = -1 : jednsfe = "m" : jedsfe = "mies."
                ElseIf mnuKrok.Text = "Krok: -1 mies." Then : mnuKrok.Text = "Krok: -1 dzień"
                    kroksfe = -1 : jednsfe = "d" : jedsfe = "dzień"
                ElseIf mnuKrok.Text = "Krok: -1 dzień" Then : mnuKrok.Text = "Krok: 1 dzień"
                    kroksfe = 1 : jednsfe = "d" : jedsfe = "dzień"
                End If
                ' In this branch bw is always reset to wykres, whatever unit was picked.
                bw = "wykres"
            Else
                ' With astrowyraz = X the month steps also set bw to wykresmies. The final Else
                ' turns any other caption, not only -1 dzień, into 1 dzień.
                If mnuKrok.Text = "Krok: 1 dzień" Then : mnuKrok.Text = "Krok: 1 mies."
                    kroksfe = 1 : jednsfe = "m" : jedsfe = "mies." : bw = "wykresmies"
                ElseIf mnuKrok.Text = "Krok: 1 mies." Then : mnuKrok.Text = "Krok: -1 mies."
                    kroksfe = -1 : jednsfe = "m" : jedsfe = "mies." : bw = "wykresmies"
                ElseIf mnuKrok.Text = "Krok: -1 mies." Then : mnuKrok.Text = "Krok: -1 dzień"
                    kroksfe = -1 : jednsfe = "d" : jedsfe = "dzień" : bw = "wykres"
                Else : mnuKrok.Text = "Krok: 1 dzień"
                    kroksfe = 1 : jednsfe = "d" : jedsfe = "dzień" : bw = "wykres"
                End If
                ' Going from a month run (bwold = wykresmies) back to 1 day takes one day off d.
                ' bwold is only read here.
                If bwold = "wykresmies" And mnuKrok.Text = "Krok: 1 dzień" Then
                    d = d - 1
                End If
            End If
            ' menuTak pairs with the menuNie call at entry only in this branch; the frmRamka
            ' branch returns without calling it.
            Call menuTak()
        Else
            ' In front of the chart, as mnuRelokacja_Click shows frmRelokacja (README).
            frmRamka.Show() : frmRamka.SendToBack() : frmRamka.BringToFront()
            ' The radio button matching the unit letter jedn is checked. An unknown letter leaves
            ' all of them as they were.
            If jedn = "d" Then : frmRamka.optDzien.Checked = True
            ElseIf jedn = "m" Then : frmRamka.optMiesiac.Checked = True
            ElseIf jedn = "r" Then : frmRamka.optRok.Checked = True
            ElseIf jedn = "g" Then : frmRamka.optGodzina.Checked = True
            ElseIf jedn = "f" Then : frmRamka.optMinuta.Checked = True
            End If
            ' For lw = h, the current odkryj is kept in odkryjold before it is replaced by zmiana.
            If lw = "h" Then : odkryjold = odkryj : odkryj = "zmiana" : End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles a continuous run. The caption Zatrzymaj marks a run in progress, so the text is both
    ''' the label and the state.
    ''' </summary>
    Sub mnuCiagly_Click(sender As Object, e As EventArgs) Handles mnuCiagly.Click
        Call menuNie()
        ' Stopping clears dyn and odkryj and brings back the step, change, new and menu items that
        ' were hidden when the run started.
        If mnuCiagly.Text = "Zatrzymaj" Then : dyn = 0 : odkryj = ""
            mnuKrok.Visible = True : mnuZmiana.Visible = True : mnuCiagly.Text = "Krok ciągły"
            mnuNowy.Visible = True : mnuMenu.Visible = True
            If horoskop = "sfera" Then : gFlag = 0
                If grafik Then : mnuPowrot.Visible = True : mnuOrbity.Visible = True : End If
                Call menuTak()
            ElseIf lupOrient Then : gFlag = 0
                If Not lupka Then
                    ' Outside the magnifier, the lupOrient layout restores a 1280 wide form with a
                    ' 1270 wide frm1; the other layout restores a 1000 high form with a 940 high
                    ' frm1.
                    Width = 1280 : frm1.Width = 1270
                    If centruj Then
                        ' CShort(Not orient) is -1 when orient is False, so the form then sits 20
                        ' pixels above centre, and at centre when orient is True. Example: pixX
                        ' 1920 and Width 1280 give Left 320; pixY 1080, Height 1000 and orient
                        ' False give Top 40 - 20 = 20.
                        If Left <> CInt((pixX - Width) / 2) Then Left = (pixX - Width) / 2
                        If Top <> CInt((pixY - Height) / 2) + 20 * CShort(Not orient) Then Top = CInt((pixY - Height) / 2) + 20 * CShort(Not orient)
                    End If
                End If
            Else : gFlag = 0
                If Not lupka Then
                    Height = 1000 : frm1.Height = 940
                    If centruj Then
                        If Left <> CInt((pixX - Width) / 2) Then Left = (pixX - Width) / 2
                        If Top <> CInt((pixY - Height) / 2) + 20 * CShort(Not orient) Then Top = CInt((pixY - Height) / 2) + 20 * CShort(Not orient)
                    End If
                End If
            End If
            ' Each stop branch clears gFlag, but once the timer stops it is set to 1 and one more
            ' step is drawn through ZrobKrok(graph).
            frm1.Timer1.Stop() : gFlag = 1 : Call ZrobKrok(graph)
        Else : mnuKrok.Visible = False : mnuZmiana.Visible = False : mnuCiagly.Text = "Zatrzymaj"
            mnuNowy.Visible = False : mnuMenu.Visible = False
            ' On the sphere chart with grafik on, Powrot and Orbity are hidden as well. mnuCiagly
            ' stays enabled, since clicking it again is what stops the run.
            If grafik And horoskop = "sfera" Then : mnuPowrot.Visible = False : mnuOrbity.Visible = False : mnuCiagly.Enabled = True : End If
            ' Interval is in milliseconds, so jakszybko is the delay in seconds between steps; 0.5
            ' gives 500 ms. skalaX and skalaY are saved here and written back after the
            ' repositioning below, so the scale in force at the start is kept.
            Dim skalX1 = skalaX : Dim skalY1 = skalaY : frm1.Timer1.Interval = 1000 * jakszybko : frm1.Timer1.Start() : dyn = 1
            If centruj And Not lupka Then
                If Left <> CInt((pixX - Width) / 2) Then Left = (pixX - Width) / 2
                If Top <> CInt((pixY - Height) / 2) + 20 * CShort(Not orient) Then Top = CInt((pixY - Height) / 2) + 20 * CShort(Not orient)
            End If
            skalaX = skalX1 : skalaY = skalY1
        End If
    End Sub
    ''' <summary>
    ''' Steps the chart one unit back. Only the first matching block runs, each ending in Exit Sub.
    ''' If none matches, only gFlag = 3 and wloz = True are left behind.
    ''' </summary>
    Private Sub mnuPoprzedni_Click(sender As Object, e As EventArgs) Handles mnuPoprzedni.Click
        gFlag = 3 : wloz = True
        ' And binds tighter than Or, so this matches any horoskop ending in ariusz (solariusz,
        ' lunariusz, planetariusz), or doradixu with lw = t. ebad = -1 is the year offset used
        ' below.
        If Strings.Right(horoskop, 6) = "ariusz" Or lw = "t" And horoskop = "doradixu" Then : ebad = -1
            ' This means planetariusz, or doradixu with Val(bw) > 2. Val gives 0 for
            ' non-numeric text.
            If horoskop = "planetariusz" Or horoskop = "doradixu" And Val(bw) > 2 Then
                ' Goes one day back through d - 1 and badd, then konplan recalculates. kszu and
                ' lszu are both taken from bw, which CByte needs to be a number from 0 to 255.
                ekon = 2 : d = d - 1 : Call badd() : zmiana = "h" : aw = "4"
                kszu = CByte(bw) : lszu = CByte(bw) : Call konplan("konplaelekt") : frm1.Refresh() : Exit Sub
            End If
            ' lw = s, or doradixu with lw = t and bw = 1, goes back one year through ebad and
            ' copies the result to ysol. Otherwise a day of 29 or more becomes 1 with the month
            ' unchanged, and earlier days go back one month through badm. For example, d = 30
            ' becomes d = 1, while d = 12 with m = 5 gives m = 4.
            If lw = "s" Or lw = "t" And horoskop = "doradixu" And bw = "1" Then : y = y + ebad : ysol = y
            ElseIf d >= 29 Then : d = 1
            Else : m = m - 1 : Call badm()
            End If : zmiana = "h" : Call solar("") : frm1.Refresh() : Exit Sub
        End If
        ' Matches every horoskop starting with szukAsp (both search items below), aspekty and
        ' ingresy, and also lw = f with aw 4 or 5. Unlike the planetariusz path, it calls no
        ' konplan. It restores kszu, lszu and ld from kpam, lpam and ldpam, sets partra, clears
        ' wyliczone and refreshes frm1 under a wait cursor.
        If Strings.Left(horoskop, 7) = "szukAsp" Or lw = "f" And (aw = "4" Or aw = "5") Or horoskop = "aspekty" Or horoskop = "ingresy" Then : ekon = 2 : ebad = -1 : d = d - 1 : Call badd() : zmiana = "h"
            kszu = CByte(kpam) : lszu = CByte(lpam) : ld = CByte(ldpam) : Me.Cursor = Cursors.WaitCursor : partra = "konplaelekt" : wyliczone = False : frm1.Refresh() : Exit Sub
        End If
        ' The ephemeris form is closed and shown again after the month change. At m = 1 it only
        ' beeps, with no wrap to the previous year.
        If odkryj = "efemerydy" Then : Me.Hide() : frmEfemerydy.Close()
            If m > 1 Then : m = m - 1 : Else : Beep() : End If : frmEfemerydy.Show() : Me.Show() : Exit Sub
        End If
        If odkryj = "jonas" Then
            ' yyA is the lowest year reachable. At or below it, the step is refused with a beep
            ' and the menu is shown again with Next and New visible.
            If yp <= yyA Then : Beep() : Call menuShow()
                mnuNastepny.Visible = True : mnuNowy.Visible = True : Exit Sub
            End If
            ' Moves to day 1 of the previous year and keeps yp equal to y. partra is cleared
            ' before the refresh.
            y = yp - 1 : yp = y : d = 1 : partra = "" : frm1.Refresh() : Exit Sub
        End If
        ' AndAlso lfazy > 1 makes column 1 the first entry; there the click does nothing and gives
        ' no beep.
        If (horoskop = "zacma" Or horoskop = "fazy" Or horoskop = "tranefem" And (odkryj = "fazy" Or odkryj = "zacma")) _
                    AndAlso lfazy > 1 Then
            ' Column lfazy of zac holds one event. Row 1 goes to jd and is turned into a date by
            ' datakal(1), after dete when unic = 1. Row 2 goes to g, row 3 to f and row 5 to skd;
            ' row 4 is not read here. Example: lfazy 4 becomes 3, and column 3 is loaded.
            lfazy -= 1 : lfazyold = lfazy : jd = zac(1, lfazy) : If unic = 1 Then : Call dete() : End If
            Call datakal(1) : g = zac(2, lfazy) : f = zac(3, lfazy) : skd = zac(5, lfazy) : ezac = 1 : sc = "0" : zmiana = "u"
            ' SprawdzStrefe(2) is called only after the new date and time fields are filled.
            Call SprawdzStrefe(2)
            ' For tranefem, the new date and time are copied into the po fields as Short values.
            ' skdpo is 0 unless liczSekundy is set.
            If horoskop = "tranefem" Then : ypo = CShort(y) : mpo = CShort(m) : dpo = CShort(d)
                gpo = CShort(g) : fpo = CShort(f) : If liczSekundy Then skdpo = CShort(skd) Else skdpo = 0
                scpo = sc : unicpo = unic
            End If : frm1.Refresh() : Exit Sub
        End If
    End Sub
    Private Sub mnuEdytor_Click(sender As Object, e As EventArgs) Handles mnuEdytor.Click
        horoskop = "edytor" : Me.Hide() : frmMenuHide() : frmEdytor.Show()
        On Error GoTo ObslugaBledu
        Exit Sub
ObslugaBledu:
        błąd()
    End Sub
    Private Sub mnuHoroskopTranzytowy_Click(sender As Object, e As EventArgs) Handles mnuHoroskopTranzytowy.Click
        ' When formFrm1 is set, frm1 and this form are hidden and wczytajMenu(0) runs before the
        ' new chart kind is chosen. Only some of the handlers here do this.
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        horoskop = "tranzyty"
        blokspis = True
        Me.Hide() : frmMenuHide()
        ' horoskop, ctr, lw and blokspis are set before frmDane opens and wpiszPodtytuł runs, and
        ' MyBase.Show brings this form back after the earlier Hide. ctr is 3 for the transit items
        ' and 1 for the progression, direction and return items.
        ctr = 3 : lw = "t" : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuFiguryTranzytowe_Click(sender As Object, e As EventArgs) Handles mnuFiguryTranzytowe.Click
        ' This item, the mundoscope item and the directions item leave lw as it was, while the
        ' other transit items set it to t.
        horoskop = "figuryTranzyt" : ctr = 3 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuTranzytyOkresowe_Click(sender As Object, e As EventArgs) Handles mnuTranzytyOkresowe.Click
        horoskop = "tranzOkres" : ctr = 3 : lw = "t" : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuZegarTranzytowy_Click(sender As Object, e As EventArgs) Handles mnuZegarTranzytowy.Click
        horoskop = "tranzegar" : ctr = 3 : lw = "t" : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuMundoskopTranzytowy_Click(sender As Object, e As EventArgs) Handles mnuMundoskopTranzytowy.Click
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        horoskop = "tmundoskop" : ctr = 3 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuZegAsp_Click(sender As Object, e As EventArgs) Handles mnuZegAsp.Click
        ' zegasp gets the comparison result, True when the caption reads Pokaż aspekty. The
        ' caption is not changed here.
        zegasp = mnuZegAsp.Text = "Pokaż aspekty"
        If lupka Then
            ' Under the magnifier, frm1 follows the form, 70 smaller in height and 20 in width.
            frm1.Height = Height - 70 : frm1.Width = Width - 20
        ElseIf zegasp Then
            ' With aspects shown, orient without printing gives a 1270 by 540 frm1 in a 1290 by
            ' 610 form; otherwise a 790 by 940 frm1 in an 810 by 1010 form. Without aspects it is
            ' 790 by 540 in 810 by 610.
            If orient And Not drukuj Then : frm1.Height = 540 : Height = 610 : frm1.Width = 1270 : Width = 1290 : Else : frm1.Height = 940 : Height = 1010 : frm1.Width = 790 : Width = 810 : End If
        Else : frm1.Height = 540 : frm1.Width = 790 : Height = 610 : Width = 810
        End If
        ' Centres with no orient offset, unlike mnuCiagly. For example, pixX 1920 and Width 1290
        ' give Left 315.
        Left = (pixX - Width) / 2 : Top = (pixY - Height) / 2 : wloz = True : frm1.Refresh()
    End Sub
    Private Sub mnuZmianaMiasta_Click(sender As Object, e As EventArgs) Handles mnuZmianaMiasta.Click
        ' Only the two clock kinds get a new title; for any other horoskop the previous tytuł is
        ' reused in the caption.
        If horoskop = "tranzegar" Then : tytuł = "Z E G A R   T R A N Z Y T O W Y   -   Z M I A N A   M I E J S C O W O Ś C I"
        ElseIf horoskop = "zegar" Then : tytuł = "Z E G A R   A S T R O L O G I C Z N Y   -   Z M I A N A   M I E J S C O W O Ś C I"
        End If : Me.Text = "ASTROLOG 5.0 DEMO      " & tytuł
        ' With lw = r and rektzeg off, frmRelokacja opens over the form. Otherwise rektzeg is
        ' cleared, and frm1, the menu and the form are hidden before frmMiasta is shown.
        If lw = "r" And Not rektzeg Then : frmRelokacja.Show() : frmRelokacja.SendToBack() : frmRelokacja.BringToFront()
        Else : rektzeg = False : frm1.Hide() : menuForm.Hide() : Me.Hide() : frmMiasta.Show() : MyBase.Show()
        End If
    End Sub
    Private Sub mnuSzukAspPla_Click(sender As Object, e As EventArgs) Handles mnuSzukAspPla.Click
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        ' Both search items use a horoskop starting with szukAsp, which mnuPoprzedni tests to step
        ' them back.
        horoskop = "szukAspPla" : blokspis = True : Me.Hide() : frmMenuHide() : ctr = 3 : lw = "t" : aw = "4"
        frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuSzukAspDom_Click(sender As Object, e As EventArgs) Handles mnuSzukAspDom.Click
        horoskop = "szukAspDom" : ctr = 3 : lw = "t" : aw = "5" : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub menuForm_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles menuForm.ItemClicked
        ' Any item of menuForm sets gFlag to 1, except while odkryj is figury or dyspozytorzy,
        ' where gFlag is left alone.
        If odkryj <> "figury" And odkryj <> "dyspozytorzy" Then : gFlag = 1
        End If
    End Sub
    Private Sub mnuProgSekOkres_Click(sender As Object, e As EventArgs) Handles mnuProgSekOkres.Click
        horoskop = "progrOkresSek" : ctr = 1 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuProgTerOkres_Click(sender As Object, e As EventArgs) Handles mnuProgTerOkres.Click
        horoskop = "progrOkresTer" : ctr = 1 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuWyborPlanet_Click(sender As Object, e As EventArgs) Handles mnuWyborPlanet.Click
        ' menuNie runs before frmDynam opens over the form; menuTak is not called here.
        Call menuNie() : frmDynam.Show() : frmDynam.SendToBack() : frmDynam.BringToFront()
    End Sub

    Private Sub mnuTranzytyDoDyrekcji_Click(sender As Object, e As EventArgs) Handles mnuTranzytyDoDyrekcji.Click
        horoskop = "tranzOkresDyr" : ctr = 3 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub

    '''''''''''' Horoskopy progresywne ''''
    Private Sub mnuHorDyrekSol_Click(sender As Object, e As EventArgs) Handles mnuHorDyrekSol.Click
        ' blokspis is set True and then at once False, so it ends False, here and in
        ' mnuHorDyrekPry.
        horoskop = "dyrekSol" : ctr = 1 : blokspis = True : blokspis = False : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuHorDyrekPry_Click(sender As Object, e As EventArgs) Handles mnuHorDyrekPry.Click
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        horoskop = "dyrekPry" : blokspis = True : blokspis = False : Me.Hide() : frmMenuHide() : ctr = 1 : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuWektor_Click(sender As Object, e As EventArgs) Handles mnuWektor.Click
        frmWektor.Show() : frmWektor.SendToBack() : frmWektor.BringToFront()
    End Sub
    Private Sub mnuDyrekOkres_Click(sender As Object, e As EventArgs) Handles mnuDyrekOkres.Click
        horoskop = "dyrekOkresPry" : ctr = 1 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuDyrekOkresSol_Click(sender As Object, e As EventArgs) Handles mnuDyrekOkresSol.Click
        horoskop = "dyrekOkresSol" : ctr = 1 : blokspis = True : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuSolariusz_Click(sender As Object, e As EventArgs) Handles mnuSolariusz.Click
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        horoskop = "solariusz"
        blokspis = False
        ' bewu numbers the return kind: 1 for solariusz, 2 for lunariusz, and 3 to 11 for the
        ' planet items below, from Mercury at 3 through Pluto at 11 with Ceres at 6.
        Me.Hide() : frmMenuHide() : ctr = 1 : bewu = "1" : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuLunariusz_Click(sender As Object, e As EventArgs) Handles mnuLunariusz.Click
        If formFrm1 Then
            frm1.Hide()
            Me.Hide()
            wczytajMenu(0)
        End If
        horoskop = "lunariusz"
        blokspis = False
        Me.Hide() : frmMenuHide() : ctr = 1 : bewu = "2" : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaMerkury_Click(sender As Object, e As EventArgs) Handles mnuPlanetaMerkury.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "3" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaWenus_Click(sender As Object, e As EventArgs) Handles mnuPlanetaWenus.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "4" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaMars_Click(sender As Object, e As EventArgs) Handles mnuPlanetaMars.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "5" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaCeres_Click(sender As Object, e As EventArgs) Handles mnuPlanetaCeres.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "6" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaJowisz_Click(sender As Object, e As EventArgs) Handles mnuPlanetaJowisz.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "7" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaSaturn_Click(sender As Object, e As EventArgs) Handles mnuPlanetaSaturn.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "8" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaUran_Click(sender As Object, e As EventArgs) Handles mnuPlanetaUran.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "9" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaNeptun_Click(sender As Object, e As EventArgs) Handles mnuPlanetaNeptun.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "10" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub
    Private Sub mnuPlanetaPluton_Click(sender As Object, e As EventArgs) Handles mnuPlanetaPluton.Click
        horoskop = "planetariusz" : ctr = 1 : blokspis = False : bewu = "11" : Me.Hide() : frmMenuHide() : frmDane.Show() : wpiszPodtytuł() : MyBase.Show()
    End Sub

#End Region
End Class
