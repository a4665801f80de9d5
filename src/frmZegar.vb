Partial Public Class frmZegar
    Inherits System.Windows.Forms.Form

    ' Zegar autonomiczny (mnuZegarAuto) beside a clock chart: the time runs on here, and at
    ' each new minute the chart takes the present moment (zegdata, as Proced.zegczas does) and
    ' is drawn again.
    ' The next drawing of the clock chart (Proced.zegar) shows mnuZegarAuto again once this closes.

    Private minuta As Integer = -1

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmZegar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = frmAstrolog.ClientSize.Width - Width - 20 : Top = 40
        minuta = Now.Minute
        lblCzas.Text = Now.ToString("HH:mm:ss")
        tmrZegar.Start()
    End Sub

    Private Sub tmrZegar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrZegar.Tick
        lblCzas.Text = Now.ToString("HH:mm:ss")
        If Now.Minute <> minuta Then
            minuta = Now.Minute
            zegdata()
            wloz = True
            frm1.Refresh()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmZegar_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        tmrZegar.Stop()
    End Sub

End Class
