Partial Public Class frmWedyjska
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean
    Dim formaPam As String

    ' Ustawienia wedyjskie over the Vedic chart (mnuUstawWed): the style wed(1), the lower part
    ' wed(2) (divisional charts, dasha periods, the sub-periods of one dasha) and that dasha wed(9),
    ' as frmUstawienia sets them. Zapisz writes wedyjska.txt in its format and draws the chart
    ' again; the other entries of wed() stay.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmWedyjska_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        formaPam = forma : forma = "Wedyjska"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        optN.Checked = wed(1) = 1 : optS.Checked = wed(1) <> 1
        optDevisional.Checked = wed(2) = 1 : optDasha.Checked = wed(2) = 2 : optDashas.Checked = wed(2) = 3
        If wed(9) >= 0 And wed(9) <= 8 Then cboDashas.SelectedIndex = wed(9)
        cboDashas.Enabled = optDashas.Checked
    End Sub

    Private Sub optDashas_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDashas.CheckedChanged
        cboDashas.Enabled = optDashas.Checked
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If optN.Checked Then stylWed = 1 Else stylWed = 2
        If optDevisional.Checked Then : division = 1
        ElseIf optDasha.Checked Then : division = 2
        ElseIf optDashas.Checked Then : division = 3
        End If
        If division = 3 And cboDashas.SelectedIndex >= 0 Then dashas = cboDashas.SelectedIndex
        wed(1) = stylWed : wed(2) = division : wed(9) = dashas
        Dim nr As Integer = FreeFile()
        FileOpen(nr, Application.StartupPath & "/wedyjska.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        For a As Integer = 1 To 8
            Print(nr, wed(a).ToString & ",")
        Next
        Print(nr, wed(9).ToString)
        FileClose(nr)
        cmdExit_Click(sender, e)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        forma = formaPam
        frm1.Show()
        wloz = True
        frm1.Refresh()
        menuShow()
    End Sub

End Class
