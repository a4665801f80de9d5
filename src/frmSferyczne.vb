Partial Public Class frmSferyczne
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Heliocentric / horizontal and geocentric / equatorial coordinates of the planets at the
    ''' moment y, m, d, g, f for the place lm, bm (horoskop "sfera", grafik False). Proced.ZrobKrok
    ''' calls sferaTab for each step.
    ''' </summary>
    Private Sub frmSferyczne_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmSferyczne Then Me.MdiParent = frmAstrolog
        forma = "Sferyczne"
        skalaFormy = lupka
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
        sferaTab()
        menuHide() : przyciski() : menuShow()
    End Sub

    Public Sub sferaTab()
        Dim nazwy() As String = {"Słońce", "Księżyc", "Merkury", "Wenus", "Mars", "Ceres", "Jowisz", "Saturn", "Uran", "Neptun", "Pluton", "Eris"}
        ' Proced.sfera computes every coordinate and prints its own table, here on a page that is
        ' not shown.
        Dim bmp As New Bitmap(1300, 1000)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        Dim gra As Boolean = grafik
        grafik = False
        AktForm = 1
        sfera(gr)
        grafik = gra
        gr.Dispose() : bmp.Dispose()
        lblSferyczne.Text = "WSPÓŁRZĘDNE SFERYCZNE PLANET"
        datybiez()
        lblData.Text = databiez & "   " & mt
        lblJulianska.Text = "data juliańska " & (Int(10000.0 * jd + 0.5) / 10000.0).ToString("0.0000")
        lblDelta.Text = If(uniw = 1, "delta t = " & (Int(864000.0 * dte + 0.5) / 10).ToString("0.0") & " sek", "")
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        lblInfo.Text = If(uniw = 1, "data juliańska po uwzględnieniu różnicy między czasem rzeczywistym i efemerydalnym (delty t)", "")
        dgvSferaHelio.Rows.Clear() : dgvSferaGeo.Rows.Clear()
        For a As Integer = 1 To 12
            If s(a) < 1000 And Not ((a = 6 Or a = 11 Or a = 12) And (y < 0 Or y >= 2500)) Then
                ' The Sun and the Moon have no heliocentric row and their one distance is from
                ' the Earth.
                dgvSferaHelio.Rows.Add(nazwy(a - 1), If(a > 2, frmEfemerydy.pozycja(z(a)), " "), If(a > 2, frmEfemerydy.stopnie(qa(a)), " "),
                    frmEfemerydy.godziny(katgodz(a) / 15), frmEfemerydy.stopnie(ygrek(a)), frmEfemerydy.pozycja(azymut(a), False), frmEfemerydy.stopnie(wysokosc(a)))
                dgvSferaGeo.Rows.Add(nazwy(a - 1), frmEfemerydy.pozycja(s(a)), frmEfemerydy.stopnie(va(a)), frmEfemerydy.godziny(rek(a) / 15),
                    frmEfemerydy.stopnie(ygrek(a)), If(a > 2, R(a).ToString("0.00000000"), " "), If(a > 2, Rz(a), R(a)).ToString("0.00000000"))
            Else
                dgvSferaHelio.Rows.Add(nazwy(a - 1), "-", "-", "-", "-", "-", "-")
                dgvSferaGeo.Rows.Add(nazwy(a - 1), "-", "-", "-", "-", "-", "-")
            End If
        Next
    End Sub
End Class
