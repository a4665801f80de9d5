Partial Public Class frmOptimum
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Choice of the optimal date and time after the electional analysis (frmElekcja.cmdWybór,
    ''' elekrok 12): the favourable periods ela(i)..elb(i), i = 1..ele, that the analysis left. A
    ''' click on a period puts its middle into the time field; Horoskop draws the elective chart of
    ''' that moment with bw "optimum", from which mnuNowy comes back here.
    ''' </summary>
    Private Sub frmOptimum_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Optimum"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        dgvOkresy.Rows.Clear()
        For i As Integer = 1 To ele
            dgvOkresy.Rows.Add(i, dataJD(ela(i)).ToString("dd.MM.yyyy  HH:mm"), dataJD(elb(i)).ToString("dd.MM.yyyy  HH:mm"), (dataJD(elb(i)) - dataJD(ela(i))).ToString("d\d\ h\h\ mm\m"))
        Next
        If ele > 0 Then txtCzas.Value = dataJD((ela(1) + elb(1)) / 2)
        cmdHoroskop.Enabled = ele > 0
    End Sub

    Private Function dataJD(ByVal j As Double) As DateTime
        Return New DateTime(2000, 1, 1, 12, 0, 0).AddMinutes(Math.Round((j - 2451545) * 1440))
    End Function

    Private Sub dgvOkresy_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvOkresy.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim i As Integer = e.RowIndex + 1
        txtCzas.Value = dataJD((ela(i) + elb(i)) / 2)
    End Sub

    Private Sub cmdHoroskop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHoroskop.Click
        ' The periods are in GMT, so the chosen moment is given in GMT too.
        y = txtCzas.Value.Year : m = txtCzas.Value.Month : d = txtCzas.Value.Day
        g = txtCzas.Value.Hour : f = txtCzas.Value.Minute : skd = 0 : sc = "0"
        osoba1 = "" : datybiez() : osoba2 = databiez
        bw = "optimum"
        horoskop = "elekcja"
        nieradix = "Horoskop elekcyjny"
        lw = "z"
        aw = "12"
        odkryj = "Elekcja"
        elekrok = 12
        typ = 1
        Me.Hide()
        frmAstrolog.Hide()
        wloz = True
        frm1.Show()
        wpiszTytuł()
        frmAstrolog.Show()
    End Sub
End Class
