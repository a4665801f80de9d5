Partial Public Class frmFiguryTranzytowe
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Choice of the bodies, the figure kinds and the period for the search of planetary figures
    ''' (horoskop "figuryEfem" from mnuFiguryEfem, "figuryTranzyt" from the data form). OK sets
    ''' pewu(), chkFigura_fig(), yp, mp, dp and cykl and opens frmFigury, whose obliczFigury runs
    ''' the search after the fade-in.
    ''' </summary>
    Private Sub frmFiguryTranzytowe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "FiguryTranzytowe"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' No fade here: the fade's end runs frmFigury.obliczFigury while horoskop is "figuryEfem".
    End Sub

    Private Sub chkPlaneta15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlaneta15.CheckedChanged
        ' The south node is always searched with the north node.
        chkPlaneta18.Checked = chkPlaneta15.Checked
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim planety() As CheckBox = {Nothing, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, Nothing, Nothing, chkPlaneta15, chkPlaneta16, chkPlaneta17, chkPlaneta18}
        Dim figury() As CheckBox = {chkFigura0, chkFigura1, chkFigura2, chkFigura3, chkFigura4, chkFigura5, chkFigura6, chkFigura7, chkFigura8, chkFigura9, chkFigura10, chkFigura11, chkFigura12, chkFigura13, chkFigura14}
        For i As Short = 1 To 18
            pewu(i) = planety(i) IsNot Nothing AndAlso planety(i).Checked
            chkPlaneta_fig(i) = pewu(i)
        Next
        For i As Short = 0 To 14 : chkFigura_fig(i) = figury(i).Checked : Next
        yp = CInt(txtRok.Value) : mp = CInt(txtMiesiac.Value) : dp = CInt(txtDzien.Value)
        If optRok.Checked Then
            cykl = 4 : mp = 1 : dp = 1
        ElseIf optMiesiac.Checked Then
            cykl = 5 : dp = 1
        Else
            cykl = 6
        End If
        y = yp : m = mp : d = dp : g = 0 : f = 0 : skd = 0 : sc = "0"
        rw = 2 : wyliczone = False
        Me.Hide()
        frmAstrolog.Hide()
        frmFigury.Show()
        wpiszTytuł()
        frmAstrolog.Show()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        odkryj = ""
        Me.Close()
        frmAstrolog.Hide()
        If horoskop = "figuryEfem" Then
            wczytajMenu(1)
        Else
            frmDane.Show()
            wpiszPodtytuł()
        End If
        frmAstrolog.Show()
    End Sub
End Class
