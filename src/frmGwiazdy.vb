Partial Public Class frmGwiazdy
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Spherical coordinates of the 135 fixed stars of the long catalogue (wczytajGwiazdy) for
    ''' the moment y, m, d, g, f at the place lm, bm (horoskop "gwiazdySfer"): the catalogue
    ''' places of J2000 moved by proper motion, precession, nutation and aberration as in
    ''' Proced.gwiazdy.
    ''' </summary>
    Private Sub frmGwiazdy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmGwiazdy Then Me.MdiParent = frmAstrolog
        forma = "Gwiazdy"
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
        obliczGwiazdy()
        menuHide() : menuShow()
    End Sub

    Public Sub obliczGwiazdy()
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d, awa As String = aw
        Dim kat, az, wys, e2000, l2000 As Double
        Cursor = Cursors.WaitCursor
        czasgw()
        y = ya : m = ma : d = da
        v = jd - 2451545 : tn = v / 36525
        lblData.Text = String.Format("{0:00}.{1:00}.{2}  {3:00}:{4:00}   {5}", d, m, y, g, f, mt)
        lblJD.Text = "JD " & jd.ToString("0.0000")
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        aw = "0"
        wczytajGwiazdy()
        tau = tn
        precMeeus() : nutacja() : epsylon()
        e2000 = 23.4392911 * q
        dgvGwiazdy.Rows.Clear()
        For i As Short = 1 To 135
            pde0 = 15 * Val(Mid(gw4, 10 * i - 9, 2)) + Val(Mid(gw4, 10 * i - 7, 2)) / 4 + Val(Mid(gw4, 10 * i - 5, 6)) / 240
            pdk0 = Val(Mid(gw5, 10 * i - 9, 2)) + Val(Mid(gw5, 10 * i - 7, 2)) / 60 + Val(Mid(gw5, 10 * i - 5, 5)) / 3600
            If Mid(gw5, 10 * i, 1) = "S" Then pdk0 = -pdk0
            Dim rekt0 As Double = pde0, dekl0 As Double = pdk0
            l2000 = Math.Atan2(Math.Sin(rekt0 * q) * Math.Cos(e2000) + Math.Tan(dekl0 * q) * Math.Sin(e2000), Math.Cos(rekt0 * q)) / q
            pde0 = pde0 + tau * Val(Mid(gw6, 8 * i - 7, 8)) / 36000
            pdk0 = pdk0 + tau * Val(Mid(gw7, 8 * i - 7, 8)) / 36000
            aberracja()
            precel(i)
            ' Hour angle from the local sidereal time lc; azimuth from the south, as in sfera.
            kat = lc - pde : kat = kat - 360 * Int(kat / 360)
            az = Math.Atan2(Math.Sin(kat * q), Math.Cos(kat * q) * Math.Sin(bm * q) - Math.Tan(pdk * q) * Math.Cos(bm * q)) / q
            wys = Math.Asin(Math.Sin(bm * q) * Math.Sin(pdk * q) + Math.Cos(bm * q) * Math.Cos(pdk * q) * Math.Cos(kat * q)) / q
            dgvGwiazdy.Rows.Add(i.ToString, Trim(Mid(gw1, 17 * i - 16, 17)), Mid(gw2, 4 * i - 3, 4), Trim(Mid(gw3, 9 * i - 8, 9)),
                frmEfemerydy.godziny(pde / 15), frmEfemerydy.pozycja(pa(i)), frmEfemerydy.stopnie(pdk), frmEfemerydy.godziny(kat / 15),
                frmEfemerydy.pozycja(az + 360, False), frmEfemerydy.stopnie(wys), frmEfemerydy.godziny(rekt0 / 15), frmEfemerydy.stopnie(dekl0),
                Trim(Mid(gw6, 8 * i - 7, 8)), Trim(Mid(gw7, 8 * i - 7, 8)), ((pde - rekt0 + 540) Mod 360 - 180).ToString("0.0000"),
                (pdk - dekl0).ToString("0.0000"), frmEfemerydy.pozycja(l2000 + 360))
        Next
        aw = awa
        Cursor = Cursors.Default
    End Sub
End Class
