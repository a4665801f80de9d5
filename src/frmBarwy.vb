Partial Public Class frmBarwy
    Inherits System.Windows.Forms.Form

    ' Screen colours of the chart: background tlo (0 to 6, the ekran\ pictures of frmUstawienia),
    ' kolZyw, kolAsp, asma and ter. Anuluj in frmUstawienia restores them from the *Pam copies.
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmBarwy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Barwy" : skalaFormy = lupka
        Left = 0 : Top = 0
        lstTlo.Items.Clear()
        lstTlo.Items.AddRange(New Object() {"1  mono", "2  białe", "3  niebieskie", "4  granatowe", "5  srebrne", "6  szare", "7  czarne"})
        lstTlo.SelectedIndex = If(tlo < 7, tlo, 0)
        chkKolZyw.Checked = kolZyw : chkKolAsp.Checked = kolAsp : chkAsma.Checked = asma : chkTer.Checked = ter
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        tlo = CByte(lstTlo.SelectedIndex)
        kolZyw = chkKolZyw.Checked : kolAsp = chkKolAsp.Checked : asma = chkAsma.Checked : ter = chkTer.Checked
        frmAstrolog.Hide()
        Me.Close()
        frmUstawienia.Show()
        frmAstrolog.Show()
    End Sub

End Class
