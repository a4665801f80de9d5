Partial Public Class frmRektyfikacja
    Inherits System.Windows.Forms.Form

    ' Own rectification (mnuRektyfWłasna, aw "r", rektkol) beside the radix in frm1: the buttons
    ' move the birth time by minutes and frm1 draws the radix again for it; rysujKolko, which
    ' Proced.dorysuj calls in place of a step while rektkol is on, shows the time, the Ascendant,
    ' the MC and the small wheel of that moment here.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmRektyfikacja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = Math.Min(frm1.Right, frmAstrolog.ClientSize.Width - Width - 4) : Top = frm1.Top
        rysujKolko()
        ' The radix is drawn again in the rectification layout, its paint waiting in getCiagly.
        wloz = True : frm1.Invalidate()
    End Sub

    Public Sub rysujKolko()
        datybiez()
        lblCzas.Text = databiez
        lblAsc.Text = "Asc  " & frmEfemerydy.pozycja(x(1))
        lblMC.Text = "MC  " & frmEfemerydy.pozycja(x(10))
        lblKolko.Refresh()
    End Sub

    Private Sub przesun(ByVal minuty As Integer)
        f = f + minuty
        badf() : badg() : badd()
        czasgw() : domy("") : pozycje("")
        ' frm1's paint waits in getCiagly while rektkol is on: gFlag 2 makes it draw the new time
        ' (dorysuj, which calls rysujKolko) and wait again.
        gFlag = 2
        rysujKolko()
    End Sub

    Private Sub cmdMinus10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMinus10.Click
        przesun(-10)
    End Sub

    Private Sub cmdMinus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMinus.Click
        przesun(-1)
    End Sub

    Private Sub cmdPlus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPlus.Click
        przesun(1)
    End Sub

    Private Sub cmdPlus10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPlus10.Click
        przesun(10)
    End Sub

    ' The small wheel: the Ascendant on the left, the angles and the planets counter-clockwise.
    Private Sub lblKolko_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblKolko.Paint
        Dim r As Single = Math.Min(lblKolko.Width, lblKolko.Height) / 2 - 6
        Dim cx As Single = lblKolko.Width / 2, cy As Single = lblKolko.Height / 2
        Dim pkt = Function(dl As Double, pr As Single) New PointF(cx + pr * CSng(Math.Cos(Math.PI + (dl - x(1)) * Math.PI / 180)), cy - pr * CSng(Math.Sin(Math.PI + (dl - x(1)) * Math.PI / 180)))
        e.Graphics.DrawEllipse(Pens.White, cx - r, cy - r, 2 * r, 2 * r)
        For i As Integer = 1 To 12
            e.Graphics.DrawLine(If(i Mod 3 = 1, Pens.White, Pens.Gray), New PointF(cx, cy), pkt(x(i), r))
        Next
        For a As Integer = 1 To 12
            If s(a) < 1000 Then
                barwa2(a)
                Dim p As PointF = pkt(s(a), r - 8)
                e.Graphics.FillEllipse(New SolidBrush(barwa), p.X - 3, p.Y - 3, 6, 6)
            End If
        Next
        kredka(16)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        rektkol = False
        Me.Close()
        wloz = True
        frm1.Refresh()
    End Sub

End Class
