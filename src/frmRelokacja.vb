Partial Public Class frmRelokacja
    Inherits System.Windows.Forms.Form

    ' New place of a relocated radix, over the chart window (mnuRelokacja, mnuZmianaMiasta). The
    ' place of residence is kept in mer, ptwr, l1r... before this opens.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmRelokacja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        Left = (frmAstrolog.ClientSize.Width - Width) / 2 : Top = (frmAstrolog.ClientSize.Height - Height) / 2
        cboMiasta.BackColor = wybraneMiasta
    End Sub

    ' Each time it opens (OK and Wyjście only hide it), the box holds the list of Polish towns and
    ' starts from the place of the chart, kept in mer by mnuRelokacja.
    Private Sub frmRelokacja_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible Then frmMiasta.wczytajSpis(cboMiasta, "relokacja") : cboMiasta.Text = mer
    End Sub

    Private Sub cboMiasta_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboMiasta.DropDown
        frmMiasta.wczytajSpis(cboMiasta, "relokacja")
    End Sub

    ''' <summary>
    ''' Moves the radix to the new place: the radix sidereal time is shifted by the change of
    ''' longitude, as mnuHoroskop does for aw "l", the houses are computed for the new place and
    ''' the chart is drawn again.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If Not frmMiasta.wybierzMiasto(cboMiasta, "relokacja") Then Exit Sub
        Me.Hide()
        aw = "l" : derel = 1 : AktForm = 1
        lc = lcrad - lr + lm
        lc = lc - 360# * Int(lc / 360#)
        domy("")
        wloz = True
        wpiszTytuł()
        frm1.Refresh()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Hide()
    End Sub

End Class
