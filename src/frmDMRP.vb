Partial Public Class frmDMRP
    Inherits System.Windows.Forms.Form

    ' Date of the harmonic directions (horoskop "harmondyr..."), opened by
    ' frmDane.cmdDiagramHarm_Click after the harmonic radix is copied into sA and xA.
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmDMRP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        forma = "DMRP" : skalaFormy = lupka
        ' As in frmMiastaDMR_Activated: without lupka the main window takes its base size 1010 x 710.
        If lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Left = 0 : Top = 0 : Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        Dim rok As Integer = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
        Data.Value = New Date(rok, Now.Month, Now.Day)
        wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
        m = Data.Value.Month : d = Data.Value.Day : g = 0 : f = 0 : skd = 0
        osoba1 = "" : datybiez() : osoba2 = databiez
        Me.Close()
        frmAstrolog.Hide()
        ' The same step as ZrobKrok takes for "harmondyr" charts.
        ZrobHarmon()
        wloz = True
        ' The result is shown once the main window is back (frmMiastaMR.cmdOK_Click).
        frmAstrolog.Show()
        frm1.Show()
        wpiszTytuł()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        frmAstrolog.Hide()
        frmAstrolog.Show()
        frmDane.Show()
        frmAstrolog.menuHarmon.Visible = True
        wpiszPodtytuł()
    End Sub

End Class
