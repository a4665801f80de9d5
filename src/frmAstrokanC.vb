Partial Public Class frmAstrokanC
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    ' Szukanie czasu (mnuAstrokanC) of the astrocartographic map: for a town of Miasta.dat, the
    ' times from the chart moment on when each planet's MC, IC, Asc and Dsc line passes it. The
    ' hour angle there is lc + długość - lm - rek (as in frmAstrokanM); the line passes when it
    ' reaches 0 (MC), 180 (IC), -H0 (Asc) or +H0 (Dsc), cos H0 = -tg(latitude) tg(declination),
    ' and the hour angle grows by 15 * 1.00273790935 degrees an hour of local time.

    Private ReadOnly katy() As String = {"MC", "IC", "Asc", "Dsc"}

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
        ' sfera computes rek and ygrek of every body and lc, its table goes to a page not shown.
        Dim gra As Boolean = grafik
        grafik = False : AktForm = 1
        ' That page is not kept either: with druknum1 at 0 hprint writes nothing to the open copy of
        ' the map (druk0.prn, opened for reading when frm1 replays it: "Bad file mode").
        Dim nr As Byte = druknum1 : druknum1 = 0
        Using bmp As New Bitmap(1300, 1000), gr As Graphics = Graphics.FromImage(bmp)
            sfera(gr)
        End Using
        druknum1 = nr
        grafik = gra
        Dim chwila As New DateTime(y, m, d)
        chwila = chwila.AddHours(g + f / 60 + skd / 3600)
        For a As Integer = 1 To 11
            If a = 6 Then Continue For
            Dim h As Double = lc + dl - lm - rek(a)
            For Each kat As String In katy
                Dim cel As Double = 0
                If kat = "IC" Then cel = 180
                If kat = "Asc" Or kat = "Dsc" Then
                    Dim c As Double = -Math.Tan(sz * q) * Math.Tan(ygrek(a) * q)
                    If Math.Abs(c) > 1 Then Continue For
                    cel = Math.Acos(c) / q
                    If kat = "Asc" Then cel = -cel
                End If
                Dim droga As Double = cel - h - 360 * Math.Floor((cel - h) / 360)
                Dim czas As DateTime = chwila.AddHours(droga / 15 / 1.00273790935)
                lstCzasy.Items.Add(Trim(Mid(planetyy, 7 * a - 6, 7)) & " " & kat & "   " & Format(czas, "dd.MM.yyyy HH:mm"))
            Next
        Next
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        frm1.Show()
        If orient Then frmAstropasH.Show() Else frmAstropas.Show()
    End Sub

End Class
