Partial Public Class frmHorPlan
    Inherits System.Windows.Forms.Form

    ' Planets (the Moon always) and the semisextile of the horary aspect table frmHorarna.horasp,
    ' which reads these boxes. OK draws the table again, as mnuAspekty does.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmHorPlan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = frmAstrolog.ClientSize.Width - Width - 20 : Top = 40
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Hide()
        menuTak()
        odkryj = "aspektyHor"
        If derel = 0 Then aw = "a" Else aw = "ea"
        wyraz3 = ""
        wpiszTytuł()
        wloz = True
        frm1.Refresh()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Hide()
        menuTak()
    End Sub

End Class
