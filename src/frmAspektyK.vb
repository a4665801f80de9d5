Partial Public Class frmAspektyK
    Inherits System.Windows.Forms.Form

    Private skalaFormy As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmAspektyK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me Is My.Forms.frmAspektyK Then Me.MdiParent = frmAstrolog
        forma = "AspektyK"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        Else
            kopiuj = False
            TranAspekty()
        End If
    End Sub

    ''' <summary>
    ''' The period aspects of frmAspektyW laid out with the targets in columns: cell 0 the date,
    ''' cells 1 to 15 the radix bodies 1 to 15, cell 16 the narrow divider and cells 17 to 28 the
    ''' radix house cusps 1 to 12 (conjunctions only). A cell holds the moving body and the aspect,
    ''' coloured like frmAspektyW.
    ''' </summary>
    Public Sub TranAspekty()
        Dim lista As List(Of frmAspektyW.AspektOkresu)
        Dim wiersz As DataGridViewRow = Nothing
        Dim dzien As Date = Date.MinValue
        Dim komorka As Short
        Dim wzor As String

        Cursor = Cursors.WaitCursor
        frmAspektyW.wypelnijNaglowek(Me)
        For i As Short = 1 To 28
            If i < 16 Then
                dgvTabela.Columns(i).HeaderText = Mid(pla4, i, 1)
            ElseIf i > 16 Then
                dgvTabela.Columns(i).HeaderText = (i - 16).ToString
            End If
        Next
        lista = frmAspektyW.szukajAspektow(True)
        ' Over more than one year the date keeps the year.
        If yp <> yk Then wzor = "dd.MM.yy" Else wzor = "dd.MM"
        dgvTabela.Rows.Clear()
        For Each a As frmAspektyW.AspektOkresu In lista
            If a.data.Date <> dzien Then
                dgvTabela.Rows.Add(Format(a.data, wzor))
                wiersz = dgvTabela.Rows(dgvTabela.Rows.Count - 1)
                For i As Short = 1 To 28
                    wiersz.Cells(i).Value = ""
                Next
                dzien = a.data.Date
            End If
            If a.l > 100 Then komorka = a.l - 100 + 16 Else komorka = a.l
            wiersz.Cells(komorka).Value = Trim(wiersz.Cells(komorka).Value & " " & Mid(pla4, a.j, 1) & IIf(a.l > 100, "", Mid(kk4, a.k + 1, 1)))
            wiersz.Cells(komorka).Style.BackColor = frmAspektyW.kolorAspektu(a.k)
        Next
        wiersznum = dgvTabela.Rows.Count
        Cursor = Cursors.Default
        menuHide() : przyciski() : menuShow()
    End Sub

End Class
