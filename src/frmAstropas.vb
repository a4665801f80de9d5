Partial Public Class frmAstropas
    Inherits System.Windows.Forms.Form

    ' The strip under the astrocartography map (frm1, lw "v"). frm1.astroMove writes the map,
    ' the position under the mouse and the nearest towns into the labels; a click (frm1_MouseDown)
    ' computes the houses and planets for the clicked point and shows lblDomy, lblKolko and
    ' lblPlanety, which draw them here.

    Private ReadOnly nazwy() As String = {"Słońce", "Księżyc", "Merkury", "Wenus", "Mars", "Ceres", "Jowisz", "Saturn", "Uran", "Neptun", "Pluton", "Eris"}

    Public Sub New()
        InitializeComponent()
        ' Under Mono, MdiParent set once the window exists (as Load sets it) leaves that first
        ' window over the top of the map, and the strip shown again after Powrót (its labels of
        ' the clicked point) is another window under it. Set before the window exists, it leaves
        ' none, as in frmMiastaMR.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAstropas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        lblMapa.Text = "Mapa : " & astromapa
    End Sub

    ' The house cusps of the clicked point, in two columns.
    Private Sub lblDomy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblDomy.Paint
        If sd = "Bez domów" Then Exit Sub
        Dim h As Single = lblDomy.Height / 6.5F
        For i As Integer = 1 To 12
            e.Graphics.DrawString(i.ToString & "   " & frmEfemerydy.pozycja(x(i)), lblDomy.Font, Brushes.White, 10 + lblDomy.Width / 2 * ((i - 1) \ 6), h * ((i - 1) Mod 6))
        Next
    End Sub

    ' The planets of the clicked moment, in two columns.
    Private Sub lblPlanety_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblPlanety.Paint
        Dim h As Single = lblPlanety.Height / 6.5F
        Dim k As Integer = 0
        For a As Integer = 1 To 12
            If s(a) < 1000 Then
                barwa2(a)
                e.Graphics.DrawString(nazwy(a - 1) & "  " & frmEfemerydy.pozycja(s(a)), lblPlanety.Font, New SolidBrush(barwa), 10 + lblPlanety.Width / 2 * (k \ 6), h * (k Mod 6))
                k = k + 1
            End If
        Next
        kredka(16)
    End Sub

    ' The small wheel: the Ascendant on the left, the cusps and the planets counter-clockwise.
    Private Sub lblKolko_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblKolko.Paint
        Dim r As Single = Math.Min(lblKolko.Width, lblKolko.Height) / 2 - 6
        Dim cx As Single = lblKolko.Width / 2, cy As Single = lblKolko.Height / 2
        Dim asc As Double = If(sd = "Bez domów", 0, x(1))
        Dim pkt = Function(dl As Double, pr As Single) New PointF(cx + pr * CSng(Math.Cos(Math.PI + (dl - asc) * Math.PI / 180)), cy - pr * CSng(Math.Sin(Math.PI + (dl - asc) * Math.PI / 180)))
        e.Graphics.DrawEllipse(Pens.White, cx - r, cy - r, 2 * r, 2 * r)
        If sd <> "Bez domów" Then
            For i As Integer = 1 To 12
                e.Graphics.DrawLine(If(i Mod 3 = 1, Pens.White, Pens.Gray), New PointF(cx, cy), pkt(x(i), r))
            Next
        End If
        For a As Integer = 1 To 12
            If s(a) < 1000 Then
                barwa2(a)
                Dim p As PointF = pkt(s(a), r - 8)
                e.Graphics.FillEllipse(New SolidBrush(barwa), p.X - 3, p.Y - 3, 6, 6)
            End If
        Next
        kredka(16)
    End Sub

End Class
