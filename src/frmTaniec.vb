Partial Public Class frmTaniec
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    ' Taniec planet (mnuTaniec): drawn over the chosen years from the chart date. One planet
    ' (kszu, lszu = 0) leaves its geocentric path with its loops round the Earth in the middle; two
    ' planets (kszu, lszu) are joined by a line every few days at their heliocentric places, the
    ' Sun in the middle. 1 stands for the Earth, opposite the Sun. The right panel (the 18 % that
    ' GetDecoratedFormImage leaves out) holds the choice.

    Private ReadOnly numery() As Byte = {1, 3, 4, 5, 7, 8, 9, 10, 11}
    Private obraz As Bitmap
    Private dzien, koniec As Date
    Private skala As Double

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmTaniec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Taniec"
        skalaFormy = lupka
        ' The size that frmAstrolog.znajdzSkale gives this form (placed at the top left, Manual).
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 100 + 30
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        cboPlaneta2.Items.Add("-")
        For Each a As Byte In numery
            Dim nazwa As String = If(a = 1, "Ziemia", Trim(Mid(planetyy, 7 * a - 6, 7)))
            cboPlaneta1.Items.Add(nazwa) : cboPlaneta2.Items.Add(nazwa)
        Next
        cboPlaneta1.SelectedIndex = 2 : cboPlaneta2.SelectedIndex = 1
        ' Opened from the menu before any chart: the dance starts on the computer's date.
        If y = 0 Then zegdata()
    End Sub

    ' Heliocentric place of body a: the Earth opposite the Sun.
    Private Function helio(ByVal a As Byte) As PointF
        Dim dl As Double = If(a = 1, s(1) + 180, z(a)) * Math.PI / 180
        Dim odl As Double = R(a)
        Return New PointF(CSng(420 - skala * odl * Math.Cos(dl)), CSng(369 + skala * odl * Math.Sin(dl)))
    End Function

    Private Sub oblicz()
        y = dzien.Year : m = dzien.Month : d = dzien.Day : g = 0 : f = 0 : skd = 0 : sc = "0"
        czasgw() : pozycje("")
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStart.Click
        If tmrTaniec.Enabled Then
            tmrTaniec.Stop() : cmdStart.Text = "Start"
            Exit Sub
        End If
        kszu = numery(cboPlaneta1.SelectedIndex)
        lszu = If(cboPlaneta2.SelectedIndex > 0, numery(cboPlaneta2.SelectedIndex - 1), 0)
        dzien = New Date(y, m, d) : koniec = dzien.AddYears(nudLata.Value)
        oblicz()
        ' The scale holds the outer body, or the geocentric path, inside the drawing.
        skala = 340 / If(lszu = 0, R(kszu) + R(1), Math.Max(R(kszu), R(lszu)) * 1.1)
        If Not obraz Is Nothing Then obraz.Dispose()
        obraz = New Bitmap(840, 738)
        Using gr As Graphics = Graphics.FromImage(obraz)
            gr.Clear(If(tlo > 0, Color.Black, Color.White))
            gr.FillEllipse(Brushes.Gold, 414, 363, 12, 12)
        End Using
        tmrTaniec.Start() : cmdStart.Text = "Stop"
    End Sub

    Private Sub tmrTaniec_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrTaniec.Tick
        Using gr As Graphics = Graphics.FromImage(obraz)
            gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            barwa2(kszu)
            Dim pisak As New Pen(Color.FromArgb(160, barwa), 1)
            For k As Integer = 1 To 5
                If lszu = 0 Then
                    ' Geocentric: the planet seen from the Earth in the middle.
                    Dim dl As Double = s(kszu) * Math.PI / 180, odl As Double = Rz(kszu)
                    Dim p1 As New PointF(CSng(420 - skala * odl * Math.Cos(dl)), CSng(369 + skala * odl * Math.Sin(dl)))
                    dzien = dzien.AddDays(2) : oblicz()
                    dl = s(kszu) * Math.PI / 180 : odl = Rz(kszu)
                    gr.DrawLine(pisak, p1, New PointF(CSng(420 - skala * odl * Math.Cos(dl)), CSng(369 + skala * odl * Math.Sin(dl))))
                Else
                    gr.DrawLine(pisak, helio(kszu), helio(lszu))
                    dzien = dzien.AddDays(5) : oblicz()
                End If
                If dzien >= koniec Then
                    tmrTaniec.Stop() : cmdStart.Text = "Start"
                    Exit For
                End If
            Next
        End Using
        kredka(16)
        lblData.Text = dzien.ToString("dd.MM.yyyy")
        Invalidate()
    End Sub

    Private Sub frmTaniec_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Not obraz Is Nothing Then e.Graphics.DrawImage(obraz, 0, 0, CSng(ClientSize.Width * 0.82), CSng(ClientSize.Height))
    End Sub

    Private Sub frmTaniec_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        tmrTaniec.Stop()
    End Sub

End Class
