Partial Public Class frmAstrokanC
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    ' Szukanie czasu (mnuAstrokanC) of the astrocartographic map: for a town of Miasta.dat, the
    ' times from the chart moment on when each planet's MC, IC, Asc and Dsc line passes it. The
    ' hour angle there is lc + długość - lm - rek (as in frmAstrokanM); the line passes when it
    ' reaches 0 (MC), 180 (IC), -H0 (Asc) or +H0 (Dsc), cos H0 = -tg(latitude) tg(declination),
    ' and the hour angle grows by 15 * 1.00273790935 degrees an hour of local time less the
    ' body's own motion in right ascension.

    Private ReadOnly katy() As String = {"MC", "IC", "Asc", "Dsc"}

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAstrokanC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "AstrokanC"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
    End Sub

    Private Sub frmAstrokanC_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Or cboMiasto.Items.Count > 0 Then Exit Sub
        Dim ile As Integer = CInt(FileLen(Application.StartupPath & "/Miasta.dat") / 35)
        For i As Integer = 1 To ile
            cboMiasto.Items.Add(Trim(miasto(i)))
        Next
        cboMiasto.SelectedIndex = Math.Max(0, cboMiasto.Items.IndexOf(Trim(mt)))
        lstCzasy.Items.Clear()
    End Sub

    Private Sub cmdSzukaj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSzukaj.Click
        Dim i As Integer = cboMiasto.SelectedIndex + 1
        If i < 1 Then Exit Sub
        szukaj(miastosd(i) + miastomd(i) / 60, miastoss(i) + miastoms(i) / 60)
    End Sub

    ' Fills lstCzasy with the passages over the place at longitude dl and latitude sz.
    Friend Sub szukaj(ByVal dl As Double, ByVal sz As Double)
        lstCzasy.Items.Clear()
        ' sfera computes rek and ygrek of every body and lc (at lm) in its graphic mode, which prints
        ' no table, as in frmAstrokanM (its table mode sets lm back to the chart's place after lc was
        ' taken at a clicked point of the map: every time was off by the difference). It runs a day
        ' after the chart moment, then at the moment, which the map keeps.
        Dim gra As Boolean = grafik
        grafik = True
        Dim chwila As New DateTime(y, m, d)
        Dim rekDnia(20), ygrekDnia(22) As Double
        For dzien As Integer = 1 To 0 Step -1
            Dim data As DateTime = chwila.AddDays(dzien)
            y = data.Year : m = data.Month : d = data.Day
            Using bmp As New Bitmap(10, 10), gr As Graphics = Graphics.FromImage(bmp)
                sfera(gr)
            End Using
            If dzien = 1 Then rekDnia = CType(rek.Clone(), Double()) : ygrekDnia = CType(ygrek.Clone(), Double())
        Next
        grafik = gra
        chwila = chwila.AddHours(g + f / 60 + skd / 3600)
        For a As Integer = 1 To 11
            If a = 6 Then Continue For
            Dim h As Double = lc + dl - lm - rek(a)
            ' The body's right ascension and declination move on as they do over that day, so its
            ' hour angle grows by 15 * 1.00273790935 degrees an hour less its own motion.
            Dim ruch As Double = rekDnia(a) - rek(a) - 360 * Math.Floor((rekDnia(a) - rek(a) + 180) / 360)
            For Each kat As String In katy
                Dim godziny As Double = 0
                For przyblizenie As Integer = 1 To 2
                    Dim cel As Double = 0
                    If kat = "IC" Then cel = 180
                    If kat = "Asc" Or kat = "Dsc" Then
                        Dim c As Double = -Math.Tan(sz * q) * Math.Tan((ygrek(a) + (ygrekDnia(a) - ygrek(a)) * godziny / 24) * q)
                        If Math.Abs(c) > 1 Then godziny = -1 : Exit For
                        cel = Math.Acos(c) / q
                        If kat = "Asc" Then cel = -cel
                    End If
                    Dim droga As Double = cel - h - 360 * Math.Floor((cel - h) / 360)
                    godziny = droga / (15 * 1.00273790935 - ruch / 24)
                Next
                If godziny < 0 Then Continue For
                lstCzasy.Items.Add(Trim(Mid(planetyy, 7 * a - 6, 7)) & " " & kat & "   " & Format(chwila.AddHours(godziny), "dd.MM.yyyy HH:mm"))
            Next
        Next
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        ' Back to the map with its odkryj, as mnuPowrot returns to it (the pointer and the presses
        ' answer only to "astropas"), with its toolbar, which frm1_Activated shows (Mono shows the
        ' map again without activating it, where Windows activates it), and the strip in front.
        odkryj = odkryjold
        frm1.Show()
        frm1.Activate()
        If orient Then frmAstropasH.Show() : frmAstropasH.BringToFront() Else frmAstropas.Show() : frmAstropas.BringToFront()
    End Sub

End Class
