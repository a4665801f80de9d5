Partial Public Class frmDynam
    Inherits System.Windows.Forms.Form

    ' Wybór planet (mnuWyborPlanet) of the transit, progression and direction charts: the bodies
    ' of the moving chart, WybranaPlaneta(tpd, n), that the drawing and the lists take (Proced.Dorysuj,
    ' Proced.DrukujPlanety, Proced.FiguryTranzytoweDuze). OK draws the chart again.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmDynam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = frmAstrolog.ClientSize.Width - Width - 20 : Top = 40
    End Sub

    Private Sub frmDynam_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        lstPlanety.Items.Clear()
        For n As Integer = 1 To 18
            lstPlanety.Items.Add(Trim(Mid(planetyy, 7 * n - 6, 7)), WybranaPlaneta(tpd, n))
        Next
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        For n As Integer = 1 To 18
            WybranaPlaneta(tpd, n) = lstPlanety.GetItemChecked(n - 1)
        Next
        cmdExit_Click(sender, e)
        wloz = True
        frm1.Refresh()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Hide()
        menuTak()
    End Sub

End Class
