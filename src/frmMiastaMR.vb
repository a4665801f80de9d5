Partial Public Class frmMiastaMR
    Inherits System.Windows.Forms.Form

    ' Place and month of the month-long tables: eclipses, Moon phases, void Moon, Leo's days,
    ' houses and bands, risings and settings, Agnihotra, tattwas, ephemeris and biodynamic
    ' calendars, planetary hours, nakshatras and the month election.
    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Under Mono, MdiParent set once the window exists (as Load sets it) leaves that first
        ' window behind, and it then covers the windows shown again after this one closes (frm1
        ' after Nowy, frmElekcja). Set before the window exists, it leaves none.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmMiastaMR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        ' The dialog fills the main window: Tattwy and both biodynamic calendars open it with the
        ' menus and the orbit panel still shown.
        frmMenuHide()
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        forma = "MiastaMR" : skalaFormy = lupka
        ' As in frmMiastaDMR_Activated: without lupka the main window takes its base size 1010 x 710.
        If lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Left = 0 : Top = 0 : Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        cboMiasta.BackColor = wybraneMiasta
        ' This month of the demo year, kept in ng; OK takes the year from ng, as frmMiastaDMR does.
        Dim rok As Integer = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
        Data.Value = New Date(rok, Now.Month, 1)
        wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cboMiasta_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboMiasta.DropDown
        frmMiasta.wczytajSpis(cboMiasta, "miastaMR")
    End Sub

    ''' <summary>
    ''' Sets the place and the first day of the month, then opens the view that horoskop names,
    ''' as frmMiastaDMR.cmdOK_Click does for a single moment.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        gFlag = 1
        If Not frmMiasta.wybierzMiasto(cboMiasta, "miastaMR") Then Exit Sub
        y = CInt(Mid(ng, 41, 2) & Mid(ng, 51, 2))
        m = Data.Value.Month : d = 1 : g = 0 : f = 0 : skd = 0
        ' mnuKontynuacja steps the tables on from these.
        yp = y : mp = m : ypo = y : mpo = m
        ' The zone table of the place, which the chart of a chosen eclipse or phase takes back
        ' (mnuHoroskop) to give the moment in the place's time.
        tetkatra = tetka
        zmiana = "n" : SprawdzStrefe(1)
        unic = 1
        osoba1 = "" : datybiez() : osoba2 = databiez
        Me.Close()
        frmAstrolog.Hide()
        gFlag = 2
        ' Under Mono a window shown again while the main window is hidden stays hidden, so the
        ' result (frm1 after Nowy, frmElekcja) is shown once the main window is back.
        frmAstrolog.Show()
        If horoskop = "zacma" Then
            frmZacmienia.Show()
        ElseIf horoskop = "fazy" Then
            frmFazy.Show()
        ElseIf horoskop = "pusty" And bw = "anelek" Then
            ' The month election of frmElekcja samples every day of the month.
            verdat() : dni = wd
            frmElekcja.Show()
            wpiszTytuł()
            frmElekcja.eleOK(graph)
            Exit Sub
        ElseIf bw = "Leonowe" Or horoskop = "pusty" Or horoskop = "nakshatry" Then
            frmLeonowe.Show()
        ElseIf horoskop = "godzinaplanetarna" Then
            frmGodzPlanet.Show()
        ElseIf Strings.Left(horoskop, 9) = "kalendarz" Then
            frmKalendarz.Show()
        Else
            ' Risings and settings, Agnihotra, tattwas, biodynamics and the profection of the year
            ' (glowka2 computes its solar return) are drawn in frm1.
            If Strings.Left(horoskop, 6) = "profek" Then ysol = y
            wloz = True
            frm1.Show()
        End If
        wpiszTytuł()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        frmAstrolog.Hide()
        gFlag = 0
        If bw = "anelek" Then
            dni = 0 : lw = ""
            frmAstrolog.Show()
            frmElekcja.Show()
            wpiszPodtytuł()
        Else
            wczytajMenu(1)
        End If
    End Sub

End Class
