Partial Public Class frmGodzPlanet
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Planetary hours of each day of month m of year y at the place lm, bm: a row for the 12
    ''' hours from sunrise to sunset and a row for the 12 from sunset to the next sunrise, each
    ''' hour under its ruler (horoskop "godzinaplanetarna").
    ''' </summary>
    Private Sub frmGodzPlanet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmGodzPlanet Then Me.MdiParent = frmAstrolog
        forma = "GodzPlanet"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        End If
        kopiuj = False
        obliczGodziny()
        menuHide() : menuShow()
    End Sub

    Public Sub obliczGodziny()
        Dim miesiace() As String = {"styczeń", "luty", "marzec", "kwiecień", "maj", "czerwiec", "lipiec", "sierpień", "wrzesień", "październik", "listopad", "grudzień"}
        Dim bmp As New Bitmap(10, 10)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d, ga As Integer = g, fa As Integer = f, sca As String = sc
        Dim lwa As String = lw
        Cursor = Cursors.WaitCursor
        ' With lw "f" godzplan would reuse the day before from a run over the previous month.
        lw = ""
        dgvTabela.Rows.Clear()
        lblData.Text = miesiace(ma - 1) & " " & ya.ToString & "   " & mt
        ' godzplan gives the sunrise in gw, fw and the sunset in gz, fz in the zone time of the
        ' day; the day after the month gives the last night its end.
        For dz As Integer = 1 To Date.DaysInMonth(ya, ma)
            y = ya : m = ma : d = dz : g = 12 : f = 0 : sc = sca
            godzplan(gr)
            If ha90 Then Exit For
            SprawdzDzienTygodnia(dz, ma, ya)
            ' The first hour of the day belongs to the ruler of the weekday; then the hours
            ' follow the Chaldean order, the first of the night twelve places on (godzplan).
            Dim r As Integer = dgvTabela.Rows.Add()
            dgvTabela.Rows(r).Cells(0).Value = String.Format("{0,2}. {1:00}:{2:00}", dz, gw, fw)
            dgvTabela.Rows.Add()
            dgvTabela.Rows(r + 1).Cells(0).Value = String.Format("    {0:00}:{1:00}", gz, fz)
            For k As Integer = 1 To 12
                dgvTabela.Rows(r).Cells(k).Value = Mid(pla, wladca(3 * dt + k), 1)
                dgvTabela.Rows(r + 1).Cells(k).Value = Mid(pla, wladca(12 + 3 * dt + k), 1)
            Next
            dgvTabela.Rows(r).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
            dgvTabela.Rows(r + 1).DefaultCellStyle.BackColor = Color.FromArgb(192, 192, 255)
        Next
        gr.Dispose() : bmp.Dispose()
        lp = dgvTabela.Rows.Count
        y = ya : m = ma : d = da : g = ga : f = fa : sc = sca : lw = lwa
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The ruler of hour st: godzpl 1..7 of Proced.godzplan (Sun, Venus, Mercury, Moon, Saturn,
    ''' Jupiter, Mars) as its number in pla.
    ''' </summary>
    Private Function wladca(ByVal st As Integer) As Integer
        Dim numery() As Integer = {1, 4, 3, 2, 8, 7, 5}
        st = st - 7 * Int(st / 7)
        Return numery(If(st = 0, 7, st) - 1)
    End Function
End Class
