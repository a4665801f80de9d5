Partial Public Class frmMR
    Inherits System.Windows.Forms.Form

    ' Month of the ephemeris table (planetyTab) and of the retrogradations (retroPlanet).
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmMR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        forma = "MR" : skalaFormy = lupka
        ' As in frmMiastaDMR_Activated: without lupka the main window takes its base size 1010 x 710.
        If lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Left = 0 : Top = 0 : Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        Dim rok As Integer = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
        Data.Value = New Date(rok, Now.Month, 1)
        wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
        m = Data.Value.Month : d = 1 : g = 0 : f = 0 : skd = 0
        yp = y : mp = m
        osoba1 = "" : datybiez() : osoba2 = databiez
        Me.Close()
        frmAstrolog.Hide()
        ' The result is shown once the main window is back (frmMiastaMR.cmdOK_Click).
        frmAstrolog.Show()
        If horoskop = "retroPlanet" Then
            frmAspektyG.Show()
        Else
            frmEfemerydy.Show()
        End If
        wpiszTytuł()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        frmAstrolog.Hide()
        wczytajMenu(1)
    End Sub

End Class
