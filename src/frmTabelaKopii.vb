Partial Public Class frmTabelaKopii
    Inherits System.Windows.Forms.Form

    ' The screen copies made in this session: number, name (kopiaHor) and chart type (kopiaTyp).
    ' A double click opens the copy in frmMala.
    Public Sub wczytajListe()
        grdKopie.Rows.Clear()
        For i As Integer = 1 To kopia
            grdKopie.Rows.Add(i.ToString, kopiaHor(i), kopiaTyp(i).ToString)
        Next
    End Sub

    Private Sub frmTabelaKopii_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wczytajListe()
    End Sub

    Private Sub grdKopie_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdKopie.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim nr As Integer = e.RowIndex + 1
        If nr > 32 OrElse bitmapka(nr - 1) Is Nothing Then Exit Sub
        kopiaAkt = CByte(nr)
        Dim fo As New frmMala With {.nr = nr}
        fo.Text = nr.ToString & "   " & kopiaHor(nr)
        fo.Show()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
