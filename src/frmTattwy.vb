Partial Public Class frmTattwy
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' The 60 tattva periods of 24 minutes from sunrise of day y, m, d at the place lm, bm, as in
    ''' Proced.tattwy: ether, air, fire, water and earth in turn, five to a row. mnuKontynuacja
    ''' closes the form and shows it again for the next day.
    ''' </summary>
    Private Sub frmTattwy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmTattwy Then Me.MdiParent = frmAstrolog
        forma = "Tattwy"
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
        ' The day of the table, which mnuKontynuacja steps on from.
        yp = y : mp = m : dp = d
        obliczTattwy()
        menuHide()
        frmAstrolog.mnuKontynuacja.Visible = True
        menuShow()
    End Sub

    Public Sub obliczTattwy()
        Dim tla() As Color = {Color.Black, Color.FromArgb(128, 255, 128), Color.FromArgb(255, 128, 128), Color.FromArgb(128, 255, 255), Color.Yellow}
        Dim bmp As New Bitmap(10, 10)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        Dim sca As String = sc, ga As Integer = g, fa As Integer = f
        Dim strefa As Double, t As Double
        ' godzplan gives the sunrise for zone "0" in gw, fw, skd; the zone is added after.
        Dim lwa As String = lw
        If sc <> "m" Then sc = "0"
        ' With lw "f" godzplan would reuse a day before that was never computed.
        lw = ""
        godzplan(gr)
        gr.Dispose() : bmp.Dispose()
        sc = sca : g = ga : f = fa : lw = lwa
        dgvTabela.Rows.Clear()
        If ha90 Then Exit Sub
        strefa = If(sc = "m", lm / 15, Val(sc))
        t = gw + fw / 60 + skd / 3600 + strefa
        lblData.Text = String.Format("{0:00}.{1:00}.{2}", d, m, y)
        lblMiasto.Text = mt
        lblCzas.Text = "wschód Słońca " & frmEfemerydy.godziny(t)
        For r As Integer = 0 To 11
            dgvTabela.Rows.Add()
            dgvTabela.Rows(r).Cells(0).Value = (r + 1).ToString
            For k As Integer = 1 To 5
                Dim p As Double = t + (5 * r + k - 1) * 0.4
                dgvTabela.Rows(r).Cells(k).Value = Strings.Left(frmEfemerydy.godziny(p), 5).Replace("h", ":") & " - " &
                    Strings.Left(frmEfemerydy.godziny(p + 0.4), 5).Replace("h", ":")
                dgvTabela.Rows(r).Cells(k).Style.BackColor = tla(k - 1)
                dgvTabela.Rows(r).Cells(k).Style.ForeColor = If(k = 1, Color.White, Color.Black)
            Next
        Next
        lp = 11
    End Sub
End Class
