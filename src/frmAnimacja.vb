Partial Public Class frmAnimacja
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    ' Animation of the Solar System (Pomoc menu): the heliocentric orbits of frmSfera
    ' (rysujOrbity) with the date running on, a day a frame for the light planets and ten days
    ' for the heavy ones, from the current date; Start and Stop.

    Private dzien As Date

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAnimacja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Animacja" : horoskop = "pomoc"
        skalaFormy = lupka
        ' The size that frmAstrolog.znajdzSkale gives this form (placed at the top left, Manual).
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 100 + 57
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        dzien = Date.Today
        krokAnimacji(0)
    End Sub

    Private Sub krokAnimacji(ByVal dni As Integer)
        dzien = dzien.AddDays(dni)
        y = dzien.Year : m = dzien.Month : d = dzien.Day : g = 12 : f = 0 : skd = 0 : sc = "0"
        czasgw() : pozycje("")
        datybiez()
        Invalidate()
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStart.Click
        tmrAnimacja.Enabled = Not tmrAnimacja.Enabled
        cmdStart.Text = If(tmrAnimacja.Enabled, "Stop", "Start")
    End Sub

    Private Sub tmrAnimacja_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnimacja.Tick
        krokAnimacji(If(chkLekkie.Checked, 1, 10))
    End Sub

    Private Sub chkLekkie_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLekkie.CheckedChanged
        Invalidate()
    End Sub

    Private Sub frmAnimacja_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim sx As Double = skalaX, sy As Double = skalaY, wyr As String = wyraz, lek As Boolean = lekkie
        skalaX = ClientSize.Width / 1010 : skalaY = ClientSize.Height / 738
        wyraz = "helio" : lekkie = chkLekkie.Checked : AktForm = 1
        rysujOrbity(e.Graphics)
        skalaX = sx : skalaY = sy : wyraz = wyr : lekkie = lek
    End Sub

    ' As the help pages' cmdExit: back to the main menu.
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        frmAstrolog.Hide()
        Me.Close()
        wczytajMenu(1)
    End Sub

    Private Sub frmAnimacja_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        tmrAnimacja.Stop()
    End Sub

End Class
