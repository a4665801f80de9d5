Partial Public Class frmSymbolPlanety
    Inherits System.Windows.Forms.Form

    ' Help page of the Pomoc menu (astrologiczna symbolika planet), a sibling of frmSymbolFigury. The symbol
    ' pictures are blank placeholders: the art is missing.
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmSymbolPlanety_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing _
        Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "SymbolP" : horoskop = "pomoc" : skalaFormy = lupka
        Left = 0 : Top = 0
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Hide()
        frmAstrolog.Hide()
        Me.Close()
        wczytajMenu(1)
    End Sub

End Class
