Partial Public Class frmAspektyG
    Inherits System.Windows.Forms.Form

    Private skalaFormy As Boolean
    ' True while zestawDalej steps through the entries of a set, so that a table drawn there does
    ' not start the stepping again.
    Private Shared wZestawie As Boolean
    ' The table window that filled itself for the next entry while the loop ran.
    Private Shared nowaTabela As Form

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        ' A table of a set (Zestaw 6, set B, which sets kopiuj to fill it at once) is no copy.
        If Not kopiuj Or zestaw > 0 Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAspektyG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmAspektyG Then Me.MdiParent = frmAstrolog
        forma = "AspektyG"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' Opened from the data form (frmDane.jeden) the table is for the event year, which the demo
        ' keeps in ng as frmMR reads it, from the current month.
        If Not kopiuj And odkryj <> "zestaw" And horoskop <> "retroPlanet" Then y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2)) : m = Now.Month
        kopiuj = False
        ' The table is for the year y (the month m of y in the monthly view), as the opener left
        ' them; mnuKontynuacja moves yp itself.
        yp = y : mp = m : dp = 1
        If odkryj <> "zestaw" Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        If horoskop = "domyGraficzne" Then
            obliczDomyGraficzne()
        ElseIf horoskop = "retroPlanet" Then
            obliczRetro()
        Else
            obliczAspektyGraficzne()
        End If
        menuHide() : przyciski() : menuShow()
    End Sub

    ''' <summary>
    ''' Shows the grid of the view bw ("1" year across, "2" month down, "3" three-year list).
    ''' </summary>
    Private Function pokazTabele(ByVal widok As String) As DataGridView
        dgvTabela1.Visible = (widok = "1")
        dgvTabela2.Visible = (widok = "2")
        dgvTabela3.Visible = (widok = "3")
        For Each l As Label In {lbl1, lbl2, lbl3, lbl4, lbl5, lbl6, lbl7, lbl8, lbl9, lbl10, lbl11, lbl12}
            l.Visible = (widok = "1")
        Next
        For Each l As Label In {lblRok1, lblRok2, lblRok3}
            l.Visible = (widok = "3")
        Next
        lblOsobaA.Text = Trim(osobaA1) & "   " & Trim(osobaA2) & "   " & Trim(osobaA3)
        lblAyanamsa.Text = "Ayanamsa " & Format(aya, "0.000") & "°"
        lblAya.Text = ""
        lblAyanamsa.Visible = ved : lblAya.Visible = ved
        lblPlanety.Text = "" : lblDomy.Text = ""
        If widok = "1" Then
            Return dgvTabela1
        ElseIf widok = "2" Then
            Return dgvTabela2
        Else
            Return dgvTabela3
        End If
    End Function

    ''' <summary>
    ''' Boundaries of the time slots of a view: 49 slots over the year yp (4 a month, from days
    ''' 1, 9, 17 and 25, the last one the first days of the next year), the days of the month mp
    ''' of yp, or 157 weeks from 1 January yp.
    ''' </summary>
    Private Function granice(ByVal widok As String) As List(Of Date)
        Dim lista As New List(Of Date)
        If widok = "1" Then
            For i As Short = 0 To 47
                lista.Add(New Date(yp, 1 + i \ 4, 1 + 8 * (i Mod 4)))
            Next
            lista.Add(New Date(yp + 1, 1, 1)) : lista.Add(New Date(yp + 1, 1, 9))
        ElseIf widok = "2" Then
            For i As Short = 1 To Date.DaysInMonth(yp, mp) + 1
                lista.Add(New Date(yp, mp, 1).AddDays(i - 1))
            Next
        Else
            For i As Short = 0 To 157
                lista.Add(New Date(yp, 1, 1).AddDays(7 * i))
            Next
        End If
        Return lista
    End Function

    ''' <summary>
    ''' Colour of aspect k in the grids: conjunction gold, harmonious green, tense red.
    ''' </summary>
    Private Shared Function barwaAspektu(ByVal k As Short) As Color
        If k = 0 Then
            Return Color.Gold
        ElseIf k = 1 Or k = 2 Or k = 4 Then
            Return Color.Green
        Else
            Return Color.Red
        End If
    End Function

    ''' <summary>
    ''' Colour grid of the aspects of the bodies in pewu (transits lw "t", progressions "o" or
    ''' directions "j") to the radix bodies 1 to 15: one row an aspect pair, a coloured cell for
    ''' each slot in which the aspect is within 1 degree or exact; with orby the cell holds the
    ''' orb in whole degrees. bw "3" lists the periods of each pair over three years instead.
    ''' </summary>
    Public Sub obliczAspektyGraficzne()
        Const orbis As Double = 1
        Dim tabela As DataGridView = pokazTabele(bw)
        Dim gr As List(Of Date) = granice(bw)
        Dim ys As Integer = y, ms As Integer = m, ds As Integer = d, gs As Integer = g, fs As Integer = f
        Dim n As Integer = gr.Count - 1
        Dim sep(17, 15, n) As Double
        Dim ruch As New List(Of Short)
        Dim okresy As String
        Dim kolumna, lp As Integer
        Dim r, rb, roznica As Double
        Dim trafione(n) As Boolean
        Dim orbTekst(n) As String

        Cursor = Cursors.WaitCursor
        For j As Short = 1 To 17
            If pewu(j) And j <> 13 And j <> 14 Then ruch.Add(j)
        Next
        If ruch.Count = 0 Then
            ' Nothing chosen: the slow planets, as a set entry takes them.
            For j As Short = 7 To 12
                pewu(j) = True : ruch.Add(j)
            Next
        End If
        If lw = "o" Then
            lblAspekt.Text = "ASPEKTY PROGRESYWNE DO PLANET NATALNYCH"
        ElseIf lw = "j" Then
            lblAspekt.Text = "ASPEKTY DYREKCYJNE DO PLANET NATALNYCH"
        Else
            lblAspekt.Text = "ASPEKTY TRANZYTOWE DO PLANET NATALNYCH"
        End If
        For i As Integer = 0 To n
            frmAspektyW.pozycjeNa(gr(i))
            For Each j As Short In ruch
                For l As Short = 1 To 15
                    If s(j) < 1000 And sA(l) < 1000 Then sep(j, l, i) = s(j) - sA(l) Else sep(j, l, i) = 1000
                Next
            Next
        Next
        y = ys : m = ms : d = ds : g = gs : f = fs

        If bw = "1" Then
            For i As Short = 1 To 12
                Controls("lbl" & i.ToString).Text = Choose(i, "I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI", "XII") & " " & yp.ToString
            Next
            For i As Short = 0 To 48
                tabela.Columns(i + 2).HeaderText = gr(i).Day.ToString
            Next
            lblAspekt.Text = lblAspekt.Text & "  " & yp.ToString
        ElseIf bw = "2" Then
            verdat()
            For i As Short = 0 To 30
                tabela.Columns(i + 2).Visible = (i < n)
            Next
            lblAspekt.Text = lblAspekt.Text & "  " & Format(mp, "00") & "." & yp.ToString
        Else
            lblRok1.Text = yp.ToString : lblRok2.Text = (yp + 1).ToString : lblRok3.Text = (yp + 2).ToString
            lblAspekt.Text = lblAspekt.Text & "  " & yp.ToString & " - " & (yp + 2).ToString
        End If

        tabela.Rows.Clear()
        For Each j As Short In ruch
            For l As Short = 1 To 15
                If bezdomA = "t" And (l = 13 Or l = 14) Then Continue For
                For k As Short = 0 To 6
                    Dim jest As Boolean = False
                    For i As Integer = 0 To n - 1
                        trafione(i) = False
                        If sep(j, l, i) = 1000 Or sep(j, l, i + 1) = 1000 Then Continue For
                        r = sep(j, l, i) - 30 * k : r = r - 360 * Math.Floor((r + 180) / 360)
                        rb = sep(j, l, i) + 30 * k : rb = rb - 360 * Math.Floor((rb + 180) / 360)
                        roznica = Math.Min(Math.Abs(r), Math.Abs(rb))
                        If roznica <= orbis Or frmAspektyW.przejscie(sep(j, l, i), sep(j, l, i + 1), k) >= 0 Then
                            trafione(i) = True : jest = True
                            orbTekst(i) = Int(roznica).ToString
                        End If
                    Next
                    If Not jest Then Continue For
                    lp += 1
                    If bw = "3" Then
                        okresy = ""
                        For i As Integer = 0 To n - 1
                            If trafione(i) And (i = 0 OrElse Not trafione(i - 1)) Then okresy = okresy & Format(gr(i), "dd.MM.yyyy") & " - "
                            If trafione(i) And (i = n - 1 OrElse Not trafione(i + 1)) Then okresy = okresy & Format(gr(i + 1).AddDays(-1), "dd.MM.yyyy") & "   "
                        Next
                        tabela.Rows.Add(lp.ToString, Mid(pla4, j, 1) & Mid(kk4, k + 1, 1) & Mid(pla4, l, 1), Trim(okresy))
                        tabela.Rows(tabela.Rows.Count - 1).Cells(2).Style.BackColor = barwaAspektu(k)
                        If k > 0 Then tabela.Rows(tabela.Rows.Count - 1).Cells(2).Style.ForeColor = Color.White
                    Else
                        tabela.Rows.Add()
                        Dim wiersz As DataGridViewRow = tabela.Rows(tabela.Rows.Count - 1)
                        wiersz.Cells(0).Value = lp.ToString
                        wiersz.Cells(1).Value = Mid(pla4, j, 1) & Mid(kk4, k + 1, 1) & Mid(pla4, l, 1)
                        For kolumna = 2 To tabela.Columns.Count - 1
                            wiersz.Cells(kolumna).Value = ""
                        Next
                        For i As Integer = 0 To n - 1
                            If trafione(i) Then
                                wiersz.Cells(i + 2).Style.BackColor = barwaAspektu(k)
                                If k > 0 Then wiersz.Cells(i + 2).Style.ForeColor = Color.White
                                If orby Then wiersz.Cells(i + 2).Value = orbTekst(i)
                            End If
                        Next
                    End If
                Next
            Next
        Next
        wiersznum = tabela.Rows.Count
        Cursor = Cursors.Default
        If odkryj = "zestaw" Then BeginInvoke(New Action(Sub() zestawDalej(Me)))
    End Sub

    ''' <summary>
    ''' House of the radix (cusps xA) in which the longitude lies.
    ''' </summary>
    Friend Shared Function domRadix(ByVal dl As Double) As Short
        Dim od, szer As Double
        For i As Short = 1 To 12
            szer = xA(i Mod 12 + 1) - xA(i) : szer = szer - 360 * Math.Floor(szer / 360)
            od = dl - xA(i) : od = od - 360 * Math.Floor(od / 360)
            If od < szer Then Return i
        Next
        Return 1
    End Function

    ''' <summary>
    ''' The radix houses that the transiting planets go through: the heavy planets (Jupiter to
    ''' Pluto) over the year yp in dgvTabela1 (bw "1"), the light ones (Sun to Mars) over the month
    ''' mp of yp in dgvTabela2 (bw "2"). A row a planet in its colour; a cell holds the house at the
    ''' start of the slot.
    ''' </summary>
    Public Sub obliczDomyGraficzne()
        Dim widok As String = IIf(bw = "2", "2", "1")
        Dim tabela As DataGridView = pokazTabele(widok)
        Dim gr As List(Of Date) = granice(widok)
        Dim ys As Integer = y, ms As Integer = m, ds As Integer = d, gs As Integer = g, fs As Integer = f
        Dim od, doo As Short
        Dim barwy() As Color = {Color.Gold, Color.Silver, Color.LightSkyBlue, Color.LightGreen, Color.Salmon, Color.Wheat,
                                Color.Orange, Color.Tan, Color.Turquoise, Color.Plum, Color.RosyBrown}

        Cursor = Cursors.WaitCursor
        If widok = "2" Then od = 1 : doo = 5 Else od = 7 : doo = 11
        For j As Short = 1 To 17
            pewu(j) = (j >= od And j <= doo)
        Next
        lblAspekt.Text = "TRANZYTY PLANET W DOMACH NATALNYCH"
        lblDomy.Text = ""
        For j As Short = od To doo
            lblPlanety.Text = lblPlanety.Text & Mid(pla4, j, 1)
        Next
        If widok = "1" Then
            For i As Short = 1 To 12
                Controls("lbl" & i.ToString).Text = Choose(i, "I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI", "XII") & " " & yp.ToString
            Next
            For i As Short = 0 To 48
                tabela.Columns(i + 2).HeaderText = gr(i).Day.ToString
            Next
            lblDomy.Text = yp.ToString
        Else
            For i As Short = 0 To 30
                tabela.Columns(i + 2).Visible = (i < gr.Count - 1)
            Next
            lblDomy.Text = Format(mp, "00") & "." & yp.ToString
        End If
        tabela.Rows.Clear()
        For j As Short = od To doo
            tabela.Rows.Add()
            Dim wiersz As DataGridViewRow = tabela.Rows(tabela.Rows.Count - 1)
            wiersz.Cells(0).Value = (j - od + 1).ToString
            wiersz.Cells(1).Value = Mid(pla4, j, 1)
            For kolumna As Integer = 2 To tabela.Columns.Count - 1
                wiersz.Cells(kolumna).Value = ""
            Next
            wiersz.DefaultCellStyle.BackColor = barwy(j - 1)
        Next
        For i As Integer = 0 To gr.Count - 2
            frmAspektyW.pozycjeNa(gr(i))
            For j As Short = od To doo
                If s(j) < 1000 Then tabela.Rows(j - od).Cells(i + 2).Value = domRadix(s(j)).ToString
            Next
        Next
        y = ys : m = ms : d = ds : g = gs : f = fs
        verdat()
        wiersznum = tabela.Rows.Count
        Cursor = Cursors.Default
        If odkryj = "zestaw" Then BeginInvoke(New Action(Sub() zestawDalej(Me)))
    End Sub

    ''' <summary>
    ''' Retrograde table of the year yp: for each month a heading row (month, empty second cell,
    ''' the day numbers) and a row a planet (Mercury to Pluto) with "R" on the days it is
    ''' retrograde, as frmDruk.retroPlanet prints dgvTabela2.
    ''' </summary>
    Public Sub obliczRetro()
        Dim tabela As DataGridView = pokazTabele("2")
        Dim ys As Integer = y, ms As Integer = m, ds As Integer = d, gs As Integer = g, fs As Integer = f
        Dim planety() As Short = {3, 4, 5, 7, 8, 9, 10, 11}
        Dim dni As Integer
        Dim wiersz As DataGridViewRow

        Cursor = Cursors.WaitCursor
        For j As Short = 1 To 17
            pewu(j) = planety.Contains(j)
        Next
        lblAspekt.Text = "RETROGRADACJE PLANET  " & yp.ToString
        For i As Short = 0 To 30
            tabela.Columns(i + 2).Visible = True
        Next
        tabela.Rows.Clear()
        For miesiac As Integer = 1 To 12
            dni = Date.DaysInMonth(yp, miesiac)
            tabela.Rows.Add()
            wiersz = tabela.Rows(tabela.Rows.Count - 1)
            wiersz.Cells(0).Value = Format(miesiac, "00")
            wiersz.Cells(1).Value = ""
            For i As Integer = 1 To 31
                wiersz.Cells(i + 1).Value = IIf(i <= dni, i.ToString, "")
            Next
            wiersz.DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
            For Each j As Short In planety
                tabela.Rows.Add()
                wiersz = tabela.Rows(tabela.Rows.Count - 1)
                wiersz.Cells(0).Value = ""
                wiersz.Cells(1).Value = Mid(pla4, j, 1)
                For i As Integer = 1 To 31
                    wiersz.Cells(i + 1).Value = ""
                Next
            Next
            For dzien As Integer = 1 To dni
                frmAspektyW.pozycjeNa(New Date(yp, miesiac, dzien))
                For p As Integer = 0 To planety.Length - 1
                    If ka(planety(p)) > 0 And s(planety(p)) < 1000 Then
                        wiersz = tabela.Rows(tabela.Rows.Count - planety.Length + p)
                        wiersz.Cells(dzien + 1).Value = "R"
                        wiersz.Cells(dzien + 1).Style.BackColor = Color.Salmon
                    End If
                Next
            Next
        Next
        y = ys : m = ms : d = ds : g = gs : f = fs
        wiersznum = tabela.Rows.Count
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After a table of a set (Zestaw 6) is filled and shown (the tables post this call, so it
    ''' runs once their window is on the screen): grafzestaw keeps its picture and runs steruj,
    ''' which prepares the next entry. A table window that steruj loads for the next entry fills
    ''' itself and posts this call again, which hands the window on to the running loop; a table
    ''' window that is already shown is not loaded again, so it is filled here. The loop ends at
    ''' the end of the set or when the next entry is not a table (set B).
    ''' </summary>
    Friend Shared Sub zestawDalej(ByVal fo As Form)
        Dim nr As Byte
        If wZestawie Then nowaTabela = fo : Exit Sub
        wZestawie = True
        Try
            Do
                ' The picture is taken of the window named by forma.
                forma = Mid(fo.Name, 4)
                fo.BringToFront() : fo.Refresh() : Application.DoEvents()
                nr = lupKopia : nowaTabela = Nothing
                grafzestaw()
                If zestaw = 0 Or lupKopia = nr Then Exit Do
                If Not (zestaw = 2 Or Strings.Left(wyrazZest(lupKopia - 1), 1) = "B") Then Exit Do
                Application.DoEvents()
                If nowaTabela IsNot Nothing Then
                    fo = nowaTabela
                Else
                    If horoskop = "aspektyGraficzne" Then fo = My.Forms.frmAspektyG Else fo = My.Forms.frmAspektyW
                    If fo.IsDisposed OrElse Not fo.Visible Then Exit Do
                    If TypeOf fo Is frmAspektyG Then CType(fo, frmAspektyG).obliczAspektyGraficzne() Else CType(fo, frmAspektyW).TranAspekty()
                End If
            Loop
        Finally
            wZestawie = False
        End Try
    End Sub

End Class
