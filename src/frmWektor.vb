Partial Public Class frmWektor
    Inherits System.Windows.Forms.Form

    ' Wektor (mnuWektor, primary directions): the arc iws in degrees a year by which the
    ' directions move; OK draws the chart again with it.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmWektor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = (frmAstrolog.ClientSize.Width - Width) / 2 : Top = (frmAstrolog.ClientSize.Height - Height) / 2
    End Sub

    Private Sub frmWektor_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible And iws >= 0.0001 And iws <= 10 Then nudWektor.Value = CDec(iws)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        iws = CSng(nudWektor.Value)
        Me.Hide()
        wpiszTytuł()
        wloz = True
        frm1.Refresh()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Hide()
    End Sub

End Class
