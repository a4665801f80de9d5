Partial Public Class frmDerywacje
    Inherits System.Windows.Forms.Form

    ' Derywacja of the horary chart (mnuDerywacja): the chosen house dom becomes the first, the
    ' cusps x() turned from the copy vader() that mnuDerywacja keeps, and the chart is drawn again
    ' as aw "e" ("derywacja: dom n"). Dom 1 gives the chart back as it was.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmDerywacje_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = frmAstrolog.ClientSize.Width - Width - 20 : Top = 40
        cboDom.SelectedIndex = Math.Max(dom, 1) - 1
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        dom = cboDom.SelectedIndex + 1
        For a As Integer = 1 To 12
            x(a) = vader((a + dom - 2) Mod 12 + 1)
        Next
        aw = "e"
        wyraz3 = ""
        cmdExit_Click(sender, e)
        wpiszTytuł()
        wloz = True
        frm1.Refresh()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Hide()
        menuTak()
    End Sub

End Class
