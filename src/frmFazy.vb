Partial Public Class frmFazy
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
    ''' Moon phases of the year y. Proced.fazy finds them and keeps each one in zacStr(row) (date
    ''' text), zac(0, row) (Moon longitude) and zac(1..5, row), lpzac rows; like frmZacmienia, a
    ''' chosen row is charted by mnuHoroskop.
    ''' </summary>
    Private Sub frmFazy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmFazy Then Me.MdiParent = frmAstrolog
        forma = "Fazy"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kopiuj Then
            wypelnij()
            kopiuj = False
        Else
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            If Not zlecone Then Me.BeginInvoke(New MethodInvoker(AddressOf obliczfazy))
            zlecone = True
        End If
    End Sub

    Public Sub obliczfazy()
        ' fazy draws its own printout of the table, here on a page that is not shown.
        Dim bmp As New Bitmap(1300, 1000)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        Cursor = Cursors.WaitCursor
        lw = "f" : aw = "10" : m = 1 : d = 1
        ' With druknum1 at 0 hprint writes nothing to druk0.prn, which frm1 may hold open for
        ' reading since it last replayed a chart ("Bad file mode", an empty list), as frmAstrokanC.
        Dim nr As Byte = druknum1 : druknum1 = 0
        fazy("fazy", gr)
        druknum1 = nr
        gr.Dispose() : bmp.Dispose()
        wypelnij()
        ' The grid shows its first row chosen; Horoskop charts that row until another is clicked.
        lfazy = 1 : lfazyold = lfazy
        menuHide() : przyciski() : menuShow()
        Cursor = Cursors.Default
    End Sub

    Private Sub wypelnij()
        Dim nazwy() As String = {"nów", "I kwadra", "pełnia", "III kwadra"}
        lblFazy2.Text = yp.ToString & "   " & mt
        lblCopy.Text = copy
        dgvTabela.Rows.Clear()
        For i As Integer = 1 To lpzac
            Dim r As Integer = dgvTabela.Rows.Add(i.ToString, zacStr(i), nazwy(CInt(zac(4, i)) And 3), frmEfemerydy.pozycja(zac(0, i)))
            If CInt(zac(4, i)) = 0 Then dgvTabela.Rows(r).DefaultCellStyle.BackColor = Color.Silver
            If CInt(zac(4, i)) = 2 Then dgvTabela.Rows(r).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
        Next
    End Sub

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
