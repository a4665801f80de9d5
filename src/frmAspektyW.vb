Partial Public Class frmAspektyW
    Inherits System.Windows.Forms.Form

    Private skalaFormy As Boolean

    ''' <summary>
    ''' One exact aspect found over the period: date and time, the moving body j, the target l (a
    ''' radix body 1 to 17, or 100 + n for house cusp n), the aspect k (k * 30 degrees) and the
    ''' retrograde mark of j.
    ''' </summary>
    Friend Structure AspektOkresu
        Dim data As Date
        Dim j, l, k As Short
        Dim retro As Boolean
    End Structure

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        ' A table of a set (Zestaw 6, set B, which sets kopiuj to fill it at once) is no copy.
        If Not kopiuj Or zestaw > 0 Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAspektyW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmAspektyW Then Me.MdiParent = frmAstrolog
        forma = "AspektyW"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' As in frmKalendarz: the fade of the main window ends in Timer1_Tick, which calls
        ' TranAspekty; a copy or a set entry is computed at once.
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        ElseIf horoskop <> "gwiazdyPrecesja" Then
            kopiuj = False
            TranAspekty()
        End If
        ' Timer1_Tick leaves the precession table to the form, as frmGwiazdy133 computes its own.
        If horoskop = "gwiazdyPrecesja" Then
            kopiuj = False
            obliczPrecesje()
            menuHide() : przyciski() : menuShow()
        End If
    End Sub

    ''' <summary>
    ''' Precession transits (horoskop "gwiazdyPrecesja"): the 38 stars of the short catalogue
    ''' (Proced.gwiazdy), carried by precession over 100 years from the birth moment jd, reach
    ''' the exact aspects (multiples of 30 degrees) to the radix bodies sA. One row an aspect:
    ''' Lp, date, the radix body in the column of its aspect (0 to 180 degrees) and the star, as
    ''' frmDruk.gwiazdyPrec prints them. jd is stepped a year at a time and kept in jdpam.
    ''' </summary>
    Public Sub obliczPrecesje()
        Dim awa As String = aw
        Dim poprz(38, 17), teraz, ulamek As Double
        Dim start As Date = New Date(yyA, mmA, ddA)
        Dim lista As New List(Of Tuple(Of Double, Short, Short, Short))
        ' The main window shows the wait, as in frmMidpunkty.obliczMidpunkty (this runs in Load).
        frmAstrolog.Cursor = Cursors.WaitCursor
        lblAspekt.Text = "TRANZYTY PRECESYJNE GWIAZD" : lblPlanety.Text = "" : lblAspekt1.Text = "" : lblKlucz.Visible = False
        lblOsoba.Text = Trim(osobaA1) & "   " & Trim(osobaA2) & "   " & Trim(osobaA3)
        lblData.Text = Format(start, "dd.MM.yyyy") & " - " & Format(start.AddYears(100), "dd.MM.yyyy")
        lblAyanamsa.Text = "Ayanamsa " & Format(aya, "0.000") & "°" : lblAyanamsa.Visible = ved
        For k As Short = 0 To 6
            dgvTabela.Columns(k + 2).HeaderText = (30 * k).ToString & "°"
        Next
        colAspekt8.HeaderText = "gwiazda"
        jdpam = jd
        aw = "1" : wczytajGwiazdy()
        For rok As Short = 0 To 100
            jd = jdpam + 365.25 * rok : tn = (jd - 2451545) / 36525
            gwiazdy()
            For i As Short = 1 To 38
                For h As Short = 1 To 17
                    If sA(h) >= 1000 Or (bezdomA = "t" And (h = 13 Or h = 14)) Then Continue For
                    teraz = pa(i) - sA(h)
                    For k As Short = 0 To 6
                        ulamek = If(rok > 0, przejscie(poprz(i, h), teraz, k), -1)
                        If ulamek >= 0 Then lista.Add(Tuple.Create(rok - 1 + ulamek, i, h, k))
                    Next
                    poprz(i, h) = teraz
                Next
            Next
        Next
        aw = awa : jd = jdpam
        dgvTabela.Rows.Clear()
        For Each zd As Tuple(Of Double, Short, Short, Short) In lista.OrderBy(Function(z) z.Item1)
            Dim wiersz As DataGridViewRow = dgvTabela.Rows(dgvTabela.Rows.Add((dgvTabela.Rows.Count + 1).ToString, Format(start.AddDays(zd.Item1 * 365.25), "dd.MM.yyyy"), "", "", "", "", "", "", "", Trim(Mid(gw1, 17 * zd.Item2 - 16, 17))))
            wiersz.Cells(zd.Item4 + 2).Value = Trim(Mid(planetyy, 7 * zd.Item3 - 6, 7))
            wiersz.Cells(zd.Item4 + 2).Style.BackColor = kolorAspektu(zd.Item4)
        Next
        wiersznum = dgvTabela.Rows.Count
        frmAstrolog.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Positions of the bodies chosen in pewu on the date y, m, d, g, f: transits (lw "t" and
    ''' "f"), progressions (lw "o", Gouchon's for "progrOkresPryGou") or directions (lw "j") in s(),
    ''' in the same steps as frmKalendarz.szukajAspekty. For "tranzOkresDyr" the directed positions
    ''' go to padyr and the transits to s.
    ''' </summary>
    Friend Shared Sub pozycjeDnia()
        If horoskop = "progrOkresPryGou" Then
            Gouchon(graph)
        ElseIf lw = "o" Or lw = "j" Then
            progresje()
            If horoskop = "tranzOkresDyr" Then
                For kk As Short = 1 To 17
                    padyr(kk) = s(kk)
                Next
            ElseIf lw = "o" Then
                datajul() : gdwa() : uni() : pozycjeTab("")
            End If
            y = ypro : m = mpro : d = dpro : g = gpro : f = fpro
        End If
        If lw <> "o" And lw <> "j" Or horoskop = "tranzOkresDyr" Then datajul() : gdwa() : uni() : pozycjeTab("")
    End Sub

    ''' <summary>
    ''' Sets y, m, d, g, f from a date and computes the positions of that moment.
    ''' </summary>
    Friend Shared Sub pozycjeNa(ByVal chwila As Date)
        y = chwila.Year : m = chwila.Month : d = chwila.Day
        g = chwila.Hour : f = chwila.Minute : skd = 0
        pozycjeDnia()
    End Sub

    ''' <summary>
    ''' Position of target l: radix body (sA), directed body (padyr, for "tranzOkresDyr"), another
    ''' moving body (s, ephemeris aspects lw "f") or radix house cusp l - 100 (xA).
    ''' </summary>
    Friend Shared Function pozycjaCelu(ByVal l As Short) As Double
        ' The radix midpoint l (lw "m"), the Arabic part l (lw "q") or the radix planetoid l (1 Ceres,
        ' Pallas, Juno, Vesta, Chiron, 6 Eris) of the transits to them.
        If lw = "m" Then Return mdpa(l)
        If lw = "q" Then Return parab(l)
        If horoskop = "planetoidyOkres" Then Return sA(Choose(l, 6, 25, 26, 27, 17, 12))
        If l > 100 Then Return xA(l - 100)
        If lw = "f" Then Return s(l)
        If horoskop = "tranzOkresDyr" Then Return padyr(l)
        Return sA(l)
    End Function

    ''' <summary>
    ''' Fraction (0 to 1) of the step at which the separation passes from a to b over k * 30
    ''' degrees (either side), or -1 when it does not pass.
    ''' </summary>
    Friend Shared Function przejscie(ByVal a As Double, ByVal b As Double, ByVal k As Short) As Double
        Dim ra, rb As Double
        For Each cel As Double In {30 * k, -30 * k}
            ra = a - cel : ra = ra - 360 * Math.Floor((ra + 180) / 360)
            rb = b - cel : rb = rb - 360 * Math.Floor((rb + 180) / 360)
            ' A jump of more than 90 degrees is the wrap of the separation, not a pass.
            If (ra < 0 And rb >= 0 Or ra >= 0 And rb < 0) And Math.Abs(ra - rb) < 90 And Not (ra = 0 And rb = 0) Then
                Return Math.Abs(ra) / (Math.Abs(ra) + Math.Abs(rb))
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Searches the period dp.mp.yp to dk.mk.yk for the exact aspects of the bodies chosen in pewu
    ''' to the radix bodies 1 to 15 (with house cusps when zDomami), day by day (week by week
    ''' without the Moon over more than three years), in time order. y, m, d, g, f, skd are kept.
    ''' </summary>
    Friend Shared Function szukajAspektow(ByVal zDomami As Boolean) As List(Of AspektOkresu)
        Dim lista As New List(Of AspektOkresu)
        Dim ys As Integer = y, ms As Integer = m, ds As Integer = d, gs As Integer = g, fs As Integer = f, skds As Integer = skd
        Dim cele As New List(Of Short)
        Dim ruch As New List(Of Short)
        Dim poprz(27, 153) As Double
        Dim start, koniec, chwila As Date
        Dim krok, ulamek As Double
        Dim a As AspektOkresu

        Try
            start = New Date(yp, mp, dp)
            koniec = New Date(yk, mk, dk)
        Catch ex As ArgumentOutOfRangeException
            Return lista
        End Try
        If koniec < start Then Return lista
        krok = 1
        If (koniec - start).TotalDays > 3 * 366 Then krok = 7
        For j As Short = 1 To 17
            If pewu(j) And j <> 13 And j <> 14 And Not (krok > 1 And j = 2) Then ruch.Add(j)
        Next
        If lw = "m" Then
            ' The 136 pairs of radix bodies (midpunkty, aw "2"); a hidden pair holds 1000.
            Dim awa As String = aw : aw = "2" : midpunkty(Nothing) : aw = awa
            For l As Short = 1 To 136
                If mdpa(l) < 1000 Then cele.Add(l)
            Next
        ElseIf lw = "q" Or horoskop = "planetoidyOkres" Then
            If lw = "q" Then arabskie()
            For l As Short = 1 To If(lw = "q", 38, 6)
                cele.Add(l)
            Next
        Else
            For l As Short = 1 To 15
                If Not (bezdomA = "t" And (l = 13 Or l = 14)) Then cele.Add(l)
            Next
        End If
        If zDomami And bezdomA <> "t" And lw <> "f" And lw <> "m" And lw <> "q" Then
            For l As Short = 101 To 112
                cele.Add(l)
            Next
        End If

        chwila = start
        pozycjeNa(chwila)
        For Each j As Short In ruch
            For Each l As Short In cele
                poprz(j, l) = s(j) - pozycjaCelu(l)
            Next
        Next
        Do While chwila <= koniec
            pozycjeNa(chwila.AddDays(krok))
            For Each j As Short In ruch
                For Each l As Short In cele
                    If lw = "f" And l >= j Then Continue For
                    Dim teraz As Double = s(j) - pozycjaCelu(l)
                    If s(j) < 1000 And pozycjaCelu(l) < 1000 Then
                        For k As Short = 0 To 6
                            ' House cusps take only the conjunction.
                            If l > 100 And k > 0 Then Exit For
                            ulamek = przejscie(poprz(j, l), teraz, k)
                            If ulamek >= 0 Then
                                a.data = chwila.AddMinutes(Math.Floor(ulamek * krok * 1440))
                                a.j = j : a.l = l : a.k = k : a.retro = ka(j) > 0
                                If a.data <= koniec.AddDays(1) Then lista.Add(a)
                            End If
                        Next
                    End If
                    poprz(j, l) = teraz
                Next
            Next
            chwila = chwila.AddDays(krok)
        Loop
        y = ys : m = ms : d = ds : g = gs : f = fs : skd = skds
        Return lista.OrderBy(Function(z) z.data).ToList()
    End Function

    ''' <summary>
    ''' Colour of aspect k as in the period tables: conjunction yellow, sextile, semi-sextile and
    ''' trine green, the others red.
    ''' </summary>
    Friend Shared Function kolorAspektu(ByVal k As Short) As Color
        If k = 0 Then
            Return Color.FromArgb(255, 255, 128)
        ElseIf k = 1 Or k = 2 Or k = 4 Then
            Return Color.FromArgb(128, 255, 128)
        Else
            Return Color.FromArgb(255, 128, 128)
        End If
    End Function

    ''' <summary>
    ''' Fills the heading labels shared with frmAspektyK.
    ''' </summary>
    Friend Shared Sub wypelnijNaglowek(ByVal fo As Form)
        Dim planety As String = ""
        If lw = "o" Then
            fo.Controls("lblAspekt").Text = "ASPEKTY PROGRESYWNE "
        ElseIf lw = "j" And horoskop <> "tranzOkresDyr" Then
            fo.Controls("lblAspekt").Text = "ASPEKTY DYREKCYJNE "
        ElseIf lw = "f" Then
            fo.Controls("lblAspekt").Text = "ASPEKTY EFEMERYDALNE "
        Else
            fo.Controls("lblAspekt").Text = "ASPEKTY TRANZYTOWE "
        End If
        For j As Short = 1 To 17
            If pewu(j) Then planety = planety & Mid(pla4, j, 1)
        Next
        fo.Controls("lblPlanety").Text = planety
        If lw = "f" Then
            fo.Controls("lblAspekt1").Text = ""
        ElseIf horoskop = "tranzOkresDyr" Then
            fo.Controls("lblAspekt1").Text = " DO DYREKCJI"
        ElseIf lw = "m" Then
            fo.Controls("lblAspekt1").Text = " DO MIDPUNKTÓW RADIXU"
        ElseIf lw = "q" Then
            fo.Controls("lblAspekt1").Text = " DO PUNKTÓW ARABSKICH"
        ElseIf horoskop = "planetoidyOkres" Then
            fo.Controls("lblAspekt1").Text = " DO PLANETOID RADIXU"
        Else
            fo.Controls("lblAspekt1").Text = " DO RADIXU"
        End If
        fo.Controls("lblKlucz").Text = klucz
        fo.Controls("lblKlucz").Visible = (lw = "o")
        fo.Controls("lblOsoba").Text = Trim(osobaA1) & "   " & Trim(osobaA2) & "   " & Trim(osobaA3)
        fo.Controls("lblData").Text = Format(dp, "00") & "." & Format(mp, "00") & "." & yp.ToString & " - " & Format(dk, "00") & "." & Format(mk, "00") & "." & yk.ToString
        fo.Controls("lblAyanamsa").Text = "Ayanamsa " & Format(aya, "0.000") & "°"
        fo.Controls("lblAyanamsa").Visible = ved
    End Sub

    ''' <summary>
    ''' Table of the period aspects, one row a date: Lp, date and up to 8 aspects (retrograde mark,
    ''' body, aspect, radix body; with the time in the minute layout kw = 3). Rows of
    ''' (224,224,224) separate the months. wiersznum is the number of rows, as frmDruk.aspektyKW
    ''' reads it.
    ''' </summary>
    Public Sub TranAspekty()
        Dim lista As List(Of AspektOkresu)
        Dim wiersz As DataGridViewRow = Nothing
        Dim dzien As Date = Date.MinValue
        Dim kolumna, lp As Short

        Cursor = Cursors.WaitCursor
        wypelnijNaglowek(Me)
        For Each kolumna1 As DataGridViewColumn In dgvTabela.Columns
            If kolumna1.Index > 1 Then kolumna1.HeaderText = ""
        Next
        lista = szukajAspektow(False)
        dgvTabela.Rows.Clear()
        For Each a As AspektOkresu In lista
            If a.data.Date <> dzien Or kolumna = 8 Then
                If dzien <> Date.MinValue And (a.data.Month <> dzien.Month Or a.data.Year <> dzien.Year) Then
                    dgvTabela.Rows.Add("", Format(a.data, "MM.yyyy"), "", "", "", "", "", "", "", "")
                    dgvTabela.Rows(dgvTabela.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
                End If
                If a.data.Date <> dzien Then
                    lp += 1
                    dgvTabela.Rows.Add(lp.ToString, Format(a.data, "dd.MM.yyyy"), "", "", "", "", "", "", "", "")
                Else
                    dgvTabela.Rows.Add("", "", "", "", "", "", "", "", "", "")
                End If
                wiersz = dgvTabela.Rows(dgvTabela.Rows.Count - 1)
                dzien = a.data.Date
                kolumna = 0
            End If
            kolumna += 1
            Dim wyraz As String = IIf(a.retro, """", Space(2)) & Mid(pla4, a.j, 1) & Mid(kk4, a.k + 1, 1)
            ' The pair of a midpoint (mdp), the Arabic part (spa5) or the planetoid the aspect is to.
            If lw = "m" Then
                wyraz = wyraz & Mid(mdp, 2 * a.l - 1, 2)
            ElseIf lw = "q" Then
                wyraz = wyraz & Mid(spa5, a.l, 1)
            ElseIf horoskop = "planetoidyOkres" Then
                wyraz = wyraz & Mid(planetoidy, a.l, 1)
            Else
                wyraz = wyraz & Mid(pla4, a.l, 1)
            End If
            If kw = 3 Then wyraz = wyraz & " " & Format(a.data, "HH:mm")
            wiersz.Cells(kolumna + 1).Value = wyraz
            wiersz.Cells(kolumna + 1).Style.BackColor = kolorAspektu(a.k)
        Next
        wiersznum = dgvTabela.Rows.Count
        Cursor = Cursors.Default
        ' The print, copy and continuation items of the main window, as the other table forms show them.
        menuHide() : przyciski() : menuShow()
        If odkryj = "zestaw" Then BeginInvoke(New Action(Sub() frmAspektyG.zestawDalej(Me)))
    End Sub

End Class
