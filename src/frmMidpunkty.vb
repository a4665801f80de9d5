Partial Public Class frmMidpunkty
    Inherits System.Windows.Forms.Form

    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmMidpunkty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmMidpunkty Then Me.MdiParent = frmAstrolog
        forma = "Midpunkty"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kontharm <> "t" Then kontharm = "n"
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        obliczMidpunkty()
        menuHide() : przyciski() : menuShow()
    End Sub

    ''' <summary>
    ''' Degrees and minutes within the sign, e.g. 72.5 gives "12°30'".
    ''' </summary>
    Private Shared Function stopnie(ByVal dl As Double) As String
        Dim w As Double = dl - 30 * Math.Floor(dl / 30)
        Dim st As Integer = Int(w), mn As Integer = Int(60 * (w - st))
        Return st.ToString & "°" & Format(mn, "00") & "'"
    End Function

    ''' <summary>
    ''' Aspects (0, 45, 90, 135 and 180 degrees) of the transiting (tranzMid), progressed (progrMid)
    ''' or directed (dyrekMid) planets of the radix at ypro.mpro.dpro gpro:fpro to the radix midpoints of the
    ''' planets 1 to 12 with Asc and MC, within 1°30' (1° for progressions and directions). A row:
    ''' Lp, midpoint, planet, aspect, A (applying) or S (separating), the planet's sign and degree,
    ''' the midpoint's sign and degree, orb. kontharm "n" orders the rows by midpoint, "t" by
    ''' planet. lp is the number of rows, as frmDruk.tabeleMid reads it.
    ''' </summary>
    Public Sub obliczMidpunkty()
        Dim katy() As Short = {0, 45, 90, 135, 180}
        Dim barwy() As Color = {Color.FromArgb(255, 255, 128), Color.FromArgb(255, 192, 128), Color.FromArgb(255, 128, 128), Color.FromArgb(255, 192, 128), Color.FromArgb(255, 128, 128)}
        Dim ys As Integer = y, ms As Integer = m, ds As Integer = d, gs As Integer = g, fs As Integer = f
        Dim chwila As Date
        Dim orbis, r, srodek, poz(12), pozPotem(12) As Double
        Dim punkty As New List(Of Short)
        Dim wiersze As New List(Of Object())
        Dim klucze As New List(Of String)

        ' The main window shows the wait: under Mono a cursor set on this form while its Load gives it
        ' to the main window as an MDI child reaches the window it leaves (NullReferenceException).
        frmAstrolog.Cursor = Cursors.WaitCursor
        ' Secondary progressions (aw "2") and primary directions (aw "1") with the key of a degree a
        ' year (iws, as the set's directions take it), as progresje reads them.
        If horoskop = "progrMid" Then
            lw = "o" : aw = "2" : lblAspekt.Text = "PROGRESJE SEKUNDARNE DO MIDPUNKTÓW RADIXU"
        ElseIf horoskop = "dyrekMid" Then
            lw = "j" : aw = "1" : iws = 1 : lblAspekt.Text = "DYREKCJE PRYMARNE DO MIDPUNKTÓW RADIXU"
        Else
            lw = "t" : lblAspekt.Text = "TRANZYTY DO MIDPUNKTÓW RADIXU"
        End If
        If lw = "t" Then orbis = 1.5 Else orbis = 1
        lblOrb.Text = "orb " & Int(orbis).ToString & "°" & Format(60 * (orbis - Int(orbis)), "00") & "'"
        lblOsoba.Text = Trim(osobaA1) & "   " & Trim(osobaA2) & "   " & Trim(osobaA3) & "   data: " & Format(dpro, "00") & "." & Format(mpro, "00") & "." & ypro.ToString & " " & Format(gpro, "00") & ":" & Format(fpro, "00")
        lblAyanamsa.Text = "Ayanamsa " & Format(aya, "0.000") & "°"
        lblAyanamsa.Visible = ved
        ' The planets of the radix chart move.
        For j As Short = 1 To 17
            pewu(j) = (j <= 12 AndAlso sA(j) < 1000)
        Next
        For j As Short = 1 To 14
            If sA(j) < 1000 And Not (bezdomA = "t" And (j = 13 Or j = 14)) Then punkty.Add(j)
        Next
        ' A day later for transits, a year later for progressions and directions, to tell an
        ' applying aspect from a separating one.
        chwila = New Date(ypro, mpro, dpro, gpro, fpro, 0)
        frmAspektyW.pozycjeNa(chwila.AddDays(IIf(lw = "t", 1, 365)))
        For j As Short = 1 To 12
            pozPotem(j) = s(j)
        Next
        frmAspektyW.pozycjeNa(chwila)
        For j As Short = 1 To 12
            poz(j) = s(j)
        Next
        y = ys : m = ms : d = ds : g = gs : f = fs

        For a As Integer = 0 To punkty.Count - 2
            For b As Integer = a + 1 To punkty.Count - 1
                r = sA(punkty(b)) - sA(punkty(a)) : r = r - 360 * Math.Floor((r + 180) / 360)
                srodek = sA(punkty(a)) + r / 2 : srodek = srodek - 360 * Math.Floor(srodek / 360)
                For j As Short = 1 To 12
                    If Not pewu(j) OrElse poz(j) >= 1000 Then Continue For
                    For k As Integer = 0 To katy.Length - 1
                        Dim teraz, potem As Double
                        teraz = Math.Abs(poz(j) - srodek) : teraz = Math.Abs(teraz - 360 * Math.Round(teraz / 360))
                        potem = Math.Abs(pozPotem(j) - srodek) : potem = Math.Abs(potem - 360 * Math.Round(potem / 360))
                        teraz = Math.Abs(teraz - katy(k)) : potem = Math.Abs(potem - katy(k))
                        If teraz <= orbis Then
                            wiersze.Add({Mid(pla4, punkty(a), 1) & "/" & Mid(pla4, punkty(b), 1), Mid(pla4, j, 1), katy(k).ToString & "°",
                                         IIf(potem < teraz, "A", "S"), Mid(zzod4, Int(poz(j) / 30) + 1, 1), stopnie(poz(j)),
                                         Mid(zzod4, Int(srodek / 30) + 1, 1), stopnie(srodek), Int(teraz).ToString & "°" & Format(Int(60 * (teraz - Int(teraz))), "00") & "'", barwy(k)})
                            If kontharm = "t" Then
                                klucze.Add(Format(j, "00") & Format(a, "00") & Format(b, "00") & k.ToString)
                            Else
                                klucze.Add(Format(a, "00") & Format(b, "00") & Format(j, "00") & k.ToString)
                            End If
                        End If
                    Next
                Next
            Next
        Next

        dgvTabela.Rows.Clear()
        Dim kolejnosc = Enumerable.Range(0, wiersze.Count).OrderBy(Function(i) klucze(i)).ToList()
        For Each i As Integer In kolejnosc
            Dim w() As Object = wiersze(i)
            dgvTabela.Rows.Add((dgvTabela.Rows.Count + 1).ToString, w(0), w(1), w(2), w(3), w(4), w(5), w(6), w(7), w(8))
            dgvTabela.Rows(dgvTabela.Rows.Count - 1).DefaultCellStyle.BackColor = w(9)
        Next
        lp = dgvTabela.Rows.Count
        frmAstrolog.Cursor = Cursors.Default
    End Sub

End Class
