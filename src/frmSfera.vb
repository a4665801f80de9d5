Partial Public Class frmSfera
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    ' Simplified orbits of the planets (chart toolbar "Orbity"): wyraz "geo" or "helio", lekkie
    ' for the light or the heavy planets. Proced.sfera computes the positions (grafik True) and
    ' refreshes this form; each step of ZrobKrok does the same.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmSfera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmSfera Then Me.MdiParent = frmAstrolog
        forma = "Sfera"
        skalaFormy = lupka
        ' The size that frmAstrolog.znajdzSkale gives this form (placed at the top left, Manual).
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 100 + 30
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        grafik = True
        Dim bmp As New Bitmap(10, 10)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        AktForm = 1
        sfera(gr)
        gr.Dispose() : bmp.Dispose()
        frmAstrolog.imgDruk.Visible = False : frmAstrolog.mnuDruk.Visible = False
        frmAstrolog.mnuPowrot.Visible = True : frmAstrolog.mnuOrbity.Visible = True
        ' The Orbity items hid the chart toolbar (frmMenuHide); the steps and Powrót stand on it.
        frmAstrolog.menuForm.Visible = True
    End Sub

    Private Sub frmSfera_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim sx As Double = skalaX, sy As Double = skalaY
        skalaX = ClientSize.Width / 1010 : skalaY = ClientSize.Height / 738
        AktForm = 1
        rysujOrbity(e.Graphics)
        skalaX = sx : skalaY = sy
    End Sub

    Private Sub frmSfera_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Shown again by another Orbity item, whose frmMenuHide hid the chart toolbar that Load
        ' showed the first time.
        If Visible Then frmAstrolog.menuForm.Visible = True
    End Sub

    Private Sub frmSfera_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

End Class

Partial Module Proced

    ''' <summary>
    ''' Draws the simplified orbits: one circle a body, evenly spaced outwards in the order of the
    ''' bodies, the centre body (the Sun for "helio", the Earth for "geo") in the middle, each body
    ''' on its circle at its heliocentric (z) or geocentric (s) ecliptic longitude, 0° Aries on
    ''' the left and the longitude growing counter-clockwise. The table on the right gives the
    ''' longitude and the distance in AU: R from the Sun, Rz from the Earth (R for the Sun and
    ''' the Moon).
    ''' </summary>
    Public Sub rysujOrbity(ByVal graph As Graphics)
        Dim nazwy() As String = {"Słońce", "Księżyc", "Merkury", "Wenus", "Mars", "Ceres", "Jowisz", "Saturn", "Uran", "Neptun", "Pluton", "Eris"}
        Dim hel As Boolean = wyraz = "helio"
        Dim ciala As New List(Of Integer)
        ' 0 stands for the Earth in the heliocentric view.
        If lekkie Then
            ciala.AddRange(If(hel, {3, 4, 0, 5, 6}, {2, 3, 4, 1, 5, 6}))
        Else
            ciala.AddRange(If(hel, {5, 7, 8, 9, 10, 11, 12}, {1, 7, 8, 9, 10, 11, 12}))
        End If
        ciala.RemoveAll(Function(a) a > 0 And (s(a) >= 1000 Or ((a = 6 Or a = 11 Or a = 12) And (y < 0 Or y >= 2500))))
        Dim cx As Double = 360, cy As Double = 360, rmax As Double = 330
        Dim czcionka As New Font("Arial", 10 * skalaY)
        Dim tekst As Brush = New SolidBrush(If(tlo > 0, Color.White, Color.Black))
        barwa2(1)
        okragSfer(cx, cy, 8, barwa, graph)
        graph.DrawString(If(hel, "Słońce", "Ziemia"), czcionka, tekst, CSng((cx + 17) * skalaX), CSng((cy + 3) * skalaY))
        graph.DrawString(If(hel, "UPROSZCZONE ORBITY HELIOCENTRYCZNE", "UPROSZCZONE ORBITY GEOCENTRYCZNE"), czcionka, tekst, 720 * skalaX, 20 * skalaY)
        graph.DrawString(databiez & "   " & mt, czcionka, tekst, 720 * skalaX, 45 * skalaY)
        Dim wiersz As Integer = 0
        For k As Integer = 0 To ciala.Count - 1
            Dim a As Integer = ciala(k)
            Dim pr As Double = rmax * (k + 1) / ciala.Count
            Dim dl, odl As Double
            If a = 0 Then
                dl = s(1) + 180 : odl = R(1)
            ElseIf hel And a > 2 Then
                dl = z(a) : odl = R(a)
            Else
                dl = s(a) : odl = If(a > 2, Rz(a), R(a))
            End If
            okragSfer(cx, cy, pr, Color.Gray, graph)
            If a = 0 Then barwa = Color.DodgerBlue Else barwa2(a)
            Dim px As Double = cx - pr * Math.Cos(dl * Math.PI / 180)
            Dim py As Double = cy + pr * Math.Sin(dl * Math.PI / 180)
            graph.FillEllipse(New SolidBrush(barwa), CSng((px + 7) * skalaX - 5), CSng((py + 11) * skalaY - 5), 10, 10)
            Dim nazwa As String = If(a = 0, "Ziemia", nazwy(a - 1))
            graph.DrawString(nazwa, czcionka, New SolidBrush(barwa), CSng((px + 14) * skalaX), CSng((py + 2) * skalaY))
            graph.DrawString(nazwa, czcionka, tekst, 720 * skalaX, (90 + 24 * wiersz) * skalaY)
            graph.DrawString(frmEfemerydy.pozycja(dl), czcionka, tekst, 800 * skalaX, (90 + 24 * wiersz) * skalaY)
            graph.DrawString(odl.ToString("0.000000"), czcionka, tekst, 900 * skalaX, (90 + 24 * wiersz) * skalaY)
            wiersz = wiersz + 1
        Next
        kredka(16)
    End Sub

End Module
