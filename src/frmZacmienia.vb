Partial Public Class frmZacmienia
    Inherits System.Windows.Forms.Form
    Dim skalaFormy As Boolean
    ' Load may run twice when MdiParent is set; the table is computed once.
    Dim zlecone As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Table of the solar (aw = "7") or lunar (aw = "6") eclipses of 20 years from y. Proced.zacma
    ''' finds them and keeps each one in zac(1..5, row) and their count in lpzac; the grid shows
    ''' those rows and frmDruk.zacma prints the grid.
    ''' </summary>
    Private Sub frmZacmienia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmZacmienia Then Me.MdiParent = frmAstrolog
        forma = "Zaćmienia"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        ' A copy shows the table already held in zac(); otherwise the table is computed once the
        ' window is up, as Proced.zacma shows this form itself at its end.
        If kopiuj Then
            wypelnij()
            kopiuj = False
        Else
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            If Not zlecone Then Me.BeginInvoke(New MethodInvoker(AddressOf obliczZacmienia))
            zlecone = True
        End If
    End Sub

    Public Sub obliczZacmienia()
        ' zacma draws its own printout of the table, here on a page that is not shown.
        Dim bmp As New Bitmap(1300, 1000)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        Cursor = Cursors.WaitCursor
        lw = "f" : zw = aw
        ' With druknum1 at 0 hprint writes nothing to druk0.prn, which frm1 may hold open for
        ' reading since it last replayed a chart ("Bad file mode", an empty list), as frmAstrokanC.
        Dim nr As Byte = druknum1 : druknum1 = 0
        zacma("zacma", gr)
        druknum1 = nr
        gr.Dispose() : bmp.Dispose()
        wypelnij()
        ' The grid shows its first row chosen; Horoskop charts that row until another is clicked.
        lfazy = 1 : lfazyold = lfazy
        menuHide() : przyciski() : menuShow()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Fills the grid from rows 1..lpzac of zac(); the row colour gives the kind.</summary>
    Private Sub wypelnij()
        Dim ya As Integer = y, ma As Integer = m, da As Integer = d, jda As Double = jd, ga As Integer = g, fa As Integer = f, sca As String = sc
        Dim lk0 As Integer, n As Integer, t(2) As String, czas As String
        If aw = "6" Then
            lblFazy1.Text = "ZAĆMIENIA KSIĘŻYCA"
            colCzas.HeaderText = "maximum" : colZac1.HeaderText = "półcieniowe"
            colzac2.HeaderText = "częściowe" : colZac3.HeaderText = "całkowite"
        Else
            lblFazy1.Text = "ZAĆMIENIA SŁOŃCA"
            colCzas.HeaderText = "czas" : colZac1.HeaderText = "częściowe"
            colzac2.HeaderText = "obrączkowe" : colZac3.HeaderText = "całkowite"
        End If
        lblFazy2.Text = "w latach " & yp.ToString & " - " & yk.ToString & "   " & mt
        lblCopy.Text = copy
        lblAyanamsa.Text = If(ved, "ayanamsa " & frmEfemerydy.pozycja(aya, False), "")
        dgvTabela.Rows.Clear()
        For i As Integer = 1 To lpzac
            ' zac holds universal time; the row shows the place's time, as the chart of the row does.
            jd = zac(1, i) : datakal(2)
            g = zac(2, i) : f = zac(3, i) : sc = "0" : zmiana = "u" : SprawdzStrefe(2)
            czas = String.Format("{0:00}:{1:00}", g, f)
            lk0 = CInt(zac(4, i))
            ' Lunar kinds are 1..3 (penumbral, partial, total), solar ones 0..2 (partial,
            ' annular, total); the column of the kind is marked.
            For k As Integer = 0 To 2
                t(k) = If(k = lk0 - If(aw = "6", 1, 0), If(aw = "6", czas, If(lk0 > 0, "centralne", "niecentralne")), "- - -")
            Next
            ' The Sun at the hour of the maximum; the Moon stands opposite in a lunar eclipse.
            v = zac(1, i) - 0.5 + (zac(2, i) + zac(3, i) / 60) / 24 - 2451545 : ipoz = 1 : slonce()
            ' A sign item of the menu (bw "1" to "12") keeps the solar eclipses with the Sun in that
            ' sign; they move up in zac, so that zac, lpzac, the grid and frmDruk.zacma agree.
            If aw = "7" And Val(bw) > 0 And Int((z(1) - 360 * Int(z(1) / 360)) / 30) + 1 <> Val(bw) Then Continue For
            n += 1 : For k As Integer = 1 To 5 : zac(k, n) = zac(k, i) : Next
            Dim r As Integer = dgvTabela.Rows.Add(n.ToString, String.Format("{0:00}.{1:00}.{2}", d, m, y), czas, t(0), t(1), t(2),
                                                   frmEfemerydy.pozycja(z(1) + If(aw = "6", 180, 0)))
            If aw = "6" Then
                dgvTabela.Rows(r).DefaultCellStyle.BackColor = If(lk0 = 3, Color.FromArgb(225, 142, 74), If(lk0 = 2, Color.FromArgb(196, 191, 185), Color.FromArgb(152, 152, 152)))
            Else
                dgvTabela.Rows(r).DefaultCellStyle.BackColor = If(lk0 = 2, Color.Silver, If(lk0 = 1, Color.Gold, Color.FromArgb(255, 255, 128)))
            End If
        Next
        lpzac = n
        y = ya : m = ma : d = da : jd = jda : g = ga : f = fa : sc = sca
    End Sub

    ''' <summary>A chosen row becomes the moment that mnuHoroskop and mnuNastepny chart.</summary>
    Private Sub dgvTabela_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvTabela.CellClick
        If e.RowIndex < 0 Then Exit Sub
        lfazy = CByte(e.RowIndex + 1) : lfazyold = lfazy
        jd = zac(1, lfazy)
        If unic = 1 Then dete()
        datakal(1)
        g = zac(2, lfazy) : f = zac(3, lfazy) : skd = zac(5, lfazy)
        ezac = 1 : sc = "0" : zmiana = "u" : SprawdzStrefe(2)
    End Sub
End Class
