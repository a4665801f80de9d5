Partial Public Class frmAstrokanM
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    ' Szukanie miast (mnuAstrokanM) of the astrocartographic map: the towns of Miasta.dat that lie
    ' within the orb dokl of the chosen planetary lines (MC, IC, Asc, Dsc) at the chart moment.
    ' A town is on the MC line when the planet's hour angle there is 0, on IC at 180°, on Asc and
    ' Dsc at -H0 and +H0, cos H0 = -tg(latitude) tg(declination); the hour angle comes from the
    ' sidereal time lc at lm and the right ascension rek that Proced.sfera computes.

    Private ReadOnly katy() As String = {"MC", "IC", "Asc", "Dsc"}

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAstrokanM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "AstrokanM"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
    End Sub

    Private Sub frmAstrokanM_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Or lstLinia.Items.Count > 0 Then Exit Sub
        For a As Integer = 1 To 10
            If a = 6 Then Continue For
            For Each k As String In katy
                lstLinia.Items.Add(Trim(Mid(planetyy, 7 * a - 6, 7)) & " " & k)
            Next
        Next
        lstMiasta.Items.Clear()
    End Sub

    Private Sub cmdSzukaj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSzukaj.Click
        dokl = CDbl(nudOrb.Value)
        lstMiasta.Items.Clear()
        ' sfera computes rek and ygrek of every body and lc; in its graphic mode it prints no table.
        Dim gra As Boolean = grafik
        grafik = True
        Using bmp As New Bitmap(10, 10), gr As Graphics = Graphics.FromImage(bmp)
            sfera(gr)
        End Using
        grafik = gra
        Dim ile As Integer = CInt(FileLen(Application.StartupPath & "/Miasta.dat") / 35)
        For Each linia As String In lstLinia.SelectedItems
            Dim a As Integer = (lstLinia.Items.IndexOf(linia) \ 4) + 1
            If a >= 6 Then a = a + 1
            Dim kat As String = katy(lstLinia.Items.IndexOf(linia) Mod 4)
            For i As Integer = 1 To ile
                Dim dl As Double = miastosd(i) + miastomd(i) / 60, sz As Double = miastoss(i) + miastoms(i) / 60
                Dim h As Double = lc + dl - lm - rek(a)
                Dim cel As Double = 0
                If kat = "IC" Then cel = 180
                If kat = "Asc" Or kat = "Dsc" Then
                    Dim c As Double = -Math.Tan(sz * q) * Math.Tan(ygrek(a) * q)
                    If Math.Abs(c) > 1 Then Continue For
                    cel = Math.Acos(c) / q
                    If kat = "Asc" Then cel = -cel
                End If
                Dim odl As Double = h - cel - 360 * Math.Floor((h - cel + 180) / 360)
                If Math.Abs(odl) <= dokl Then
                    lstMiasta.Items.Add(Trim(miasto(i)) & "   " & linia & "   " & Format(Math.Abs(odl), "0.00") & "°")
                End If
            Next
        Next
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        ' The map comes back with its toolbar, which frm1_Activated shows (Mono shows the map
        ' again without activating it, where Windows activates it), and the strip in front of it.
        frm1.Show()
        frm1.Activate()
        If orient Then frmAstropasH.Show() : frmAstropasH.BringToFront() Else frmAstropas.Show() : frmAstropas.BringToFront()
    End Sub

End Class
