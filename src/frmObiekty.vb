Partial Public Class frmObiekty
    Inherits System.Windows.Forms.Form

    ' Choice of the extra objects drawn in the charts (wysCer ... wysPkt, packed in wyswietl as
    ' wczytajObiekty reads it). Anuluj in frmUstawienia restores them from iDruk(7).
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmObiekty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Obiekty" : skalaFormy = lupka
        Left = 0 : Top = 0
        wczytajObiekty()
        chkCer.Checked = wysCer : chkEri.Checked = wysEri : chkCzK.Checked = wysCzK
        chkChi.Checked = wysChi : chkVtx.Checked = wysVtx : chkPkt.Checked = wysPkt
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        wysCer = chkCer.Checked : wysEri = chkEri.Checked : wysCzK = chkCzK.Checked
        wysChi = chkChi.Checked : wysVtx = chkVtx.Checked : wysPkt = chkPkt.Checked
        If CByte(-wysCer - wysEri - wysCzK - wysChi - wysVtx - wysPkt) > 4 Then
            SprawdzObiekty()
            Exit Sub
        End If
        wyswietl = CByte(-64 * wysPla - 32 * wysPkt - 16 * wysVtx - 8 * wysChi - 4 * wysCzK - 2 * wysEri - wysCer)
        ' The same rows of WybranaPlaneta that cmdAnuluj_Click of frmUstawienia rebuilds.
        For y = 0 To 3
            WybranaPlaneta(y, 0) = wysPkt
            WybranaPlaneta(y, 6) = wysCer
            WybranaPlaneta(y, 12) = wysEri
            WybranaPlaneta(y, 16) = wysCzK
            WybranaPlaneta(y, 17) = wysChi
            WybranaPlaneta(y, 19) = wysVtx
            WybranaPlaneta(y, 20) = wysPkt
        Next
        frmAstrolog.Hide()
        Me.Close()
        frmUstawienia.Show()
        frmAstrolog.Show()
    End Sub

End Class
