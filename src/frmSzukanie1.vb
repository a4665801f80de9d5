Partial Public Class frmSzukanie1
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean
    ' What frmSzukacz.szukajWieluplanet reads: the aspects (1..7 = 0..180 step 30), the orb and
    ' the period in Julian days (0h GMT of the first day to 24h of the last).
    Friend aspekty(7) As Boolean
    Friend orbWiele, jdOd, jdDo As Double

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Choice of the planets, aspects, orb and period of "Szukanie grup aspektów" (horoskop
    ''' "wieleplanet", from mnuWielePlanet and back from frmSzukacz by mnuNowy). OK sets pewuEfem()
    ''' and orbuj and opens frmSzukacz, whose szukajWieluplanet runs after the fade-in.
    ''' </summary>
    Private Sub frmSzukanie1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Szukanie1"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' No fade here: the fade's end runs frmSzukacz.szukajWieluplanet while horoskop is
        ' "wieleplanet".
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim planety() As CheckBox = {Nothing, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, Nothing, Nothing, chkPlaneta15, chkPlaneta16, chkPlaneta17}
        Dim asp() As CheckBox = {Nothing, chkAspekt1, chkAspekt2, chkAspekt3, chkAspekt4, chkAspekt5, chkAspekt6, chkAspekt7}
        For i As Short = 1 To 17
            pewuEfem(i) = planety(i) IsNot Nothing AndAlso planety(i).Checked
        Next
        pewuEfem(18) = False
        For i As Short = 1 To 7
            aspekty(i) = asp(i).Checked
        Next
        If txtDataK.Value.Date < txtDataP.Value.Date Then
            Beep()
            txtDataK.Value = txtDataP.Value
            Exit Sub
        End If
        orbuj = chkGrupy.Checked
        orbWiele = CDbl(txtOrb.Value)
        jdOd = txtDataP.Value.Date.ToOADate() + 2415018.5
        jdDo = txtDataK.Value.Date.ToOADate() + 2415019.5
        horoskop = "wieleplanet"
        odkryj = ""
        Me.Hide()
        frmAstrolog.Hide()
        frmSzukacz.Show()
        wpiszTytuł()
        frmAstrolog.Show()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        odkryj = ""
        Me.Close()
        frmAstrolog.Hide()
        wczytajMenu(1)
        frmAstrolog.Show()
    End Sub
End Class
